Option Strict Off
Option Explicit On

Imports System

' Types and delegates of the e-archive service proxy that the generated files refer to; the common
' header, return, error and binary types have the same XML shape as the authentication proxy's.
Namespace izibiz_earsiv
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity"),  _
     System.Serializable()>  _
    Public Class REQUEST_HEADERType
        
        ''' <summary>
        ''' Backing field for SESSION_ID. It is Nothing until set, and a Nothing string makes the
        ''' serializer leave the element out rather than send it empty.
        ''' </summary>
        Private sESSION_IDField As String
        
        ''' <summary>
        ''' Backing field for CLIENT_TXN_ID. It is serialized like SESSION_ID, as a token element
        ''' written only when it is not Nothing.
        ''' </summary>
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' A Long can never be Nothing, so whether INTL_TXN_ID is sent is decided by the flag in
        ''' the next field, not by this value.
        ''' </summary>
        Private iNTL_TXN_IDField As Long
        
        ''' <summary>
        ''' Paired with iNTL_TXN_IDField through the XmlSerializer rule that a member called
        ''' &lt;property&gt;Specified controls &lt;property&gt;. While it is False, its default,
        ''' INTL_TXN_ID stays out of the XML even if a number was assigned.
        ''' </summary>
        Private iNTL_TXN_IDFieldSpecified As Boolean
        
        ''' <summary>
        ''' Parent transaction id, handled exactly like iNTL_TXN_IDField, with its own flag in the
        ''' next field.
        ''' </summary>
        Private iNTL_PARENT_TXN_IDField As Long
        
        ''' <summary>
        ''' Must be set to True for INTL_PARENT_TXN_ID to be written at all. Left False, the parent
        ''' id is dropped whatever number it holds.
        ''' </summary>
        Private iNTL_PARENT_TXN_IDFieldSpecified As Boolean
        
        ''' <summary>
        ''' Action time. Its property has no DataType, so it is serialized as xs:dateTime with both
        ''' date and time, unlike the date-only fields of CHANGE_INFOType.
        ''' </summary>
        Private aCTION_DATEField As Date
        
        ''' <summary>
        ''' Flag for ACTION_DATE. A Date defaults to 0001-01-01 00:00, and keeping this False avoids
        ''' sending that value.
        ''' </summary>
        Private aCTION_DATEFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nested change record. Nothing omits the whole CHANGE_INFO element, and once it is
        ''' present it also carries the three CHANGE_INFOType fields that have no flag.
        ''' </summary>
        Private cHANGE_INFOField As CHANGE_INFOType
        
        ''' <summary>
        ''' REASON and the four string fields after it are token elements, each omitted while
        ''' Nothing and written as an empty element when set to an empty string.
        ''' </summary>
        Private rEASONField As String
        
        Private aPPLICATION_NAMEField As String
        
        Private hOSTNAMEField As String
        
        Private cHANNEL_NAMEField As String
        
        ''' <summary>
        ''' Held as a string, not a Boolean, so whatever text is assigned is sent unchanged. Nothing
        ''' in this type restricts it to particular values.
        ''' </summary>
        Private sIMULATION_FLAGField As String
        
        ''' <summary>
        ''' Also plain text. The header only carries this value, and no code in this type compresses
        ''' or expands anything.
        ''' </summary>
        Private cOMPRESSEDField As String
        
        ''' <summary>
        ''' Array behind ATTRIBUTES. Each item is written as its own ATTRIBUTES element directly
        ''' inside the header, with no wrapping element around them.
        ''' </summary>
        Private aTTRIBUTESField() As ATTRIBUTESTYPE
        
        ''' <summary>
        ''' Public parameterless constructor, which XmlSerializer needs so it can create a header
        ''' while reading XML.
        ''' </summary>
        Public Sub New()
            ' Calls only the base constructor and sets no field, so every flag starts False, every
            ' string Nothing and every number 0.
            MyBase.New
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SESSION_ID() As String
            Get
                ' Returned unchanged. The serializer uses the property name SESSION_ID as the
                ' element name, not the lower-case field name, and writes it unqualified, with no
                ' namespace.
                Return Me.sESSION_IDField
            End Get
            Set
                ' No trimming or checking on assignment. An empty string, unlike Nothing, still
                ' produces a SESSION_ID element with no text.
                Me.sESSION_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CLIENT_TXN_ID() As String
            Get
                ' Same handling as SESSION_ID: Nothing means no element, and an empty string means
                ' an empty one.
                Return Me.cLIENT_TXN_IDField
            End Get
            Set
                ' Stored as given, and sent only when the value is not Nothing.
                Me.cLIENT_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_TXN_ID() As Long
            Get
                ' Returns the stored number even when INTL_TXN_IDSpecified is False. When reading
                ' a reply, check the flag before trusting a 0 here.
                Return Me.iNTL_TXN_IDField
            End Get
            Set
                ' Assigning a number does not set INTL_TXN_IDSpecified. Both must be set for the
                ' id to be sent.
                Me.iNTL_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property INTL_TXN_IDSpecified() As Boolean
            Get
                ' When a reply is read, the serializer sets this to True only if the element was
                ' present.
                Return Me.iNTL_TXN_IDFieldSpecified
            End Get
            Set
                ' Setting this True without assigning a number sends an INTL_TXN_ID element
                ' holding 0.
                Me.iNTL_TXN_IDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_PARENT_TXN_ID() As Long
            Get
                ' Meaningful only while INTL_PARENT_TXN_IDSpecified is True; otherwise it returns
                ' whatever was last stored, or 0.
                Return Me.iNTL_PARENT_TXN_IDField
            End Get
            Set
                ' Storing a value here leaves the flag as it was, so the flag has to be set
                ' separately.
                Me.iNTL_PARENT_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property INTL_PARENT_TXN_IDSpecified() As Boolean
            Get
                ' Hidden from the XML by XmlIgnore, like every Specified flag in these types. It
                ' only controls whether INTL_PARENT_TXN_ID is written, or records that it was
                ' read.
                Return Me.iNTL_PARENT_TXN_IDFieldSpecified
            End Get
            Set
                ' When the serializer reads a reply, it sets this True only if INTL_PARENT_TXN_ID
                ' appeared.
                Me.iNTL_PARENT_TXN_IDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ACTION_DATE() As Date
            Get
                ' Returns 0001-01-01 00:00, the Date default, when nothing was ever assigned.
                Return Me.aCTION_DATEField
            End Get
            Set
                ' Only stores the date. ACTION_DATESpecified must also be True for the date to go
                ' out.
                Me.aCTION_DATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ACTION_DATESpecified() As Boolean
            Get
                ' After a reply is read, this is True only if the reply contained ACTION_DATE,
                ' which separates a missing date from a real one.
                Return Me.aCTION_DATEFieldSpecified
            End Get
            Set
                ' Clearing this flag drops ACTION_DATE from the next serialization without
                ' touching the stored date.
                Me.aCTION_DATEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CHANGE_INFO() As CHANGE_INFOType
            Get
                ' Returns the same CHANGE_INFOType instance that was set, so changes made through
                ' it show up in the header's XML.
                Return Me.cHANGE_INFOField
            End Get
            Set
                ' Assigning Nothing removes the CHANGE_INFO element from the output.
                Me.cHANGE_INFOField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property REASON() As String
            Get
                ' REASON is token text, and this type adds no length or content rule of its own.
                Return Me.rEASONField
            End Get
            Set
                ' Stored as given, and sent only when it is not Nothing.
                Me.rEASONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property APPLICATION_NAME() As String
            Get
                ' Token element, omitted while Nothing.
                Return Me.aPPLICATION_NAMEField
            End Get
            Set
                Me.aPPLICATION_NAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property HOSTNAME() As String
            Get
                ' Token element, handled like APPLICATION_NAME.
                Return Me.hOSTNAMEField
            End Get
            Set
                Me.hOSTNAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CHANNEL_NAME() As String
            Get
                ' Token element, handled like HOSTNAME.
                Return Me.cHANNEL_NAMEField
            End Get
            Set
                Me.cHANNEL_NAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SIMULATION_FLAG() As String
            Get
                ' Returns the text exactly as stored. No conversion to or from a Boolean happens
                ' in this type.
                Return Me.sIMULATION_FLAGField
            End Get
            Set
                ' Any string is accepted, including one that is not a flag value.
                Me.sIMULATION_FLAGField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property COMPRESSED() As String
            Get
                ' Returns the stored text unchanged.
                Return Me.cOMPRESSEDField
            End Get
            Set
                Me.cOMPRESSEDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ATTRIBUTES", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ATTRIBUTES() As ATTRIBUTESTYPE()
            Get
                ' Returns the stored array itself, not a copy, so editing its items changes what
                ' the header will send.
                Return Me.aTTRIBUTESField
            End Get
            Set
                ' Accepts Nothing, in which case no ATTRIBUTES elements are written.
                Me.aTTRIBUTESField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class CHANGE_INFOType
        
        ''' <summary>
        ''' Creation date, serialized as xs:date, so only the date part is written and any time of
        ''' day stored here is dropped from the XML.
        ''' </summary>
        Private cDATEField As Date
        
        ''' <summary>
        ''' Creation position id. It has no Specified flag, so it is written on every serialization,
        ''' as 0 when unset.
        ''' </summary>
        Private cPOSITION_IDField As Long
        
        ''' <summary>
        ''' Creating user id, written on every serialization just like CPOSITION_ID.
        ''' </summary>
        Private cUSER_IDField As Long
        
        ''' <summary>
        ''' Update date, also xs:date but optional through the flag in the next field.
        ''' </summary>
        Private uDATEField As Date
        
        ''' <summary>
        ''' While False, UDATE is omitted even if a date was stored.
        ''' </summary>
        Private uDATEFieldSpecified As Boolean
        
        ''' <summary>
        ''' Updating position id, sent only when UPOSITION_IDSpecified is True.
        ''' </summary>
        Private uPOSITION_IDField As Long
        
        ''' <summary>
        ''' Flag for UPOSITION_ID, following the same Specified rule.
        ''' </summary>
        Private uPOSITION_IDFieldSpecified As Boolean
        
        ''' <summary>
        ''' Updating user id, optional in the same way as UPOSITION_ID.
        ''' </summary>
        Private uUSER_IDField As Long
        
        ''' <summary>
        ''' Flag for UUSER_ID. While it is False, a stored id stays out of the XML.
        ''' </summary>
        Private uUSER_IDFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property [CDATE]() As Date
            Get
                ' The brackets only escape the Visual Basic keyword. The XML element name is still
                ' CDATE, and the same holds for ALIAS and TYPE elsewhere.
                Return Me.cDATEField
            End Get
            Set
                ' With no Specified partner, an unset creation date is sent as 0001-01-01 whenever
                ' CHANGE_INFO itself is present.
                Me.cDATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CPOSITION_ID() As Long
            Get
                ' Returns 0 after a reply that lacked the element, the same as an explicit 0.
                Return Me.cPOSITION_IDField
            End Get
            Set
                ' The value is written on the next serialization whatever it is.
                Me.cPOSITION_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CUSER_ID() As Long
            Get
                ' Like CPOSITION_ID, a missing element and 0 cannot be told apart when reading.
                Return Me.cUSER_IDField
            End Get
            Set
                ' Stored and written unconditionally.
                Me.cUSER_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property UDATE() As Date
            Get
                ' After a reply is read, the time part is midnight, since xs:date carries no time.
                Return Me.uDATEField
            End Get
            Set
                ' Only the date part of the assigned value survives serialization.
                Me.uDATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UDATESpecified() As Boolean
            Get
                ' Lets a reply reader tell a missing update date from 0001-01-01.
                Return Me.uDATEFieldSpecified
            End Get
            Set
                ' Must be set True alongside UDATE for the update date to be sent.
                Me.uDATEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UPOSITION_ID() As Long
            Get
                ' Returns the stored id whether or not its flag is set.
                Return Me.uPOSITION_IDField
            End Get
            Set
                ' Storing an id leaves UPOSITION_IDSpecified unchanged.
                Me.uPOSITION_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UPOSITION_IDSpecified() As Boolean
            Get
                ' Set by the serializer when UPOSITION_ID appears in a reply.
                Return Me.uPOSITION_IDFieldSpecified
            End Get
            Set
                ' Setting this True with no id assigned sends UPOSITION_ID as 0.
                Me.uPOSITION_IDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UUSER_ID() As Long
            Get
                ' Meaningful only when UUSER_IDSpecified is True.
                Return Me.uUSER_IDField
            End Get
            Set
                ' Storing an id does not set its flag.
                Me.uUSER_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UUSER_IDSpecified() As Boolean
            Get
                ' True after reading only if UUSER_ID was present in the reply.
                Return Me.uUSER_IDFieldSpecified
            End Get
            Set
                ' Controls whether UUSER_ID is written.
                Me.uUSER_IDFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class ATTRIBUTESTYPE
        
        ''' <summary>
        ''' The only data this type holds. In the XML it is an attribute of each ATTRIBUTES element,
        ''' not a child element.
        ''' </summary>
        Private nAMEField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property NAME() As String
            Get
                ' An ATTRIBUTES item with NAME left as Nothing is written as an empty element with
                ' no attribute.
                Return Me.nAMEField
            End Get
            Set
                ' An empty string still writes the NAME attribute, with an empty value.
                Me.nAMEField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_INFOType
        
        ''' <summary>
        ''' Each of the three parts is optional in the XML and omitted while Nothing. This type does
        ''' not stop RETURN and ERROR from being set together.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        ''' <summary>
        ''' Result part, independent of the header and error fields.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        ''' <summary>
        ''' Error part, independent of the header and result fields.
        ''' </summary>
        Private rEQUEST_ERRORField As REQUEST_ERRORType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                ' Returns the header instance itself, so callers can fill it after assigning it.
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                ' Assigning Nothing drops the REQUEST_HEADER element.
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                ' After a reply is read, Nothing here means the element was absent, so check for
                ' it before reading RETURN_CODE.
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                ' Stored as given, whether a new instance or Nothing.
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_ERROR() As REQUEST_ERRORType
            Get
                ' Nothing after a read means the reply carried no REQUEST_ERROR element.
                Return Me.rEQUEST_ERRORField
            End Get
            Set
                ' Stored as given, and omitted from the output while Nothing.
                Me.rEQUEST_ERRORField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_RETURNType
        
        ''' <summary>
        ''' Transaction id of a result. Unlike the header's id it has no Specified flag, so it is
        ''' always written, and a missing element reads back as 0.
        ''' </summary>
        Private iNTL_TXN_IDField As Long
        
        ''' <summary>
        ''' Token text, omitted while Nothing.
        ''' </summary>
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' Integer result code with no flag. An absent element and a code of 0 both read back as 0.
        ''' </summary>
        Private rETURN_CODEField As Integer
        
        ''' <summary>
        ''' Warnings come as repeated WARNINGS elements with no wrapper and are collected into this
        ''' array.
        ''' </summary>
        Private wARNINGSField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_TXN_ID() As Long
            Get
                Return Me.iNTL_TXN_IDField
            End Get
            Set
                Me.iNTL_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CLIENT_TXN_ID() As String
            Get
                Return Me.cLIENT_TXN_IDField
            End Get
            Set
                Me.cLIENT_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RETURN_CODE() As Integer
            Get
                ' Returns 0 whenever the element was missing from the reply.
                Return Me.rETURN_CODEField
            End Get
            Set
                Me.rETURN_CODEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("WARNINGS", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property WARNINGS() As String()
            Get
                ' Returns the stored array itself, not a copy.
                Return Me.wARNINGSField
            End Get
            Set
                Me.wARNINGSField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_ERRORType
        
        ''' <summary>
        ''' Always written, as with the result type, because it has no Specified partner.
        ''' </summary>
        Private iNTL_TXN_IDField As Long
        
        ''' <summary>
        ''' Token text, omitted while Nothing.
        ''' </summary>
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' Integer code, always written and 0 when unset.
        ''' </summary>
        Private eRROR_CODEField As Integer
        
        ''' <summary>
        ''' Short description. Unlike the header's strings, this field and the next two carry no
        ''' token DataType and are plain strings.
        ''' </summary>
        Private eRROR_SHORT_DESField As String
        
        ''' <summary>
        ''' Long description, a plain string omitted while Nothing.
        ''' </summary>
        Private eRROR_LONG_DESField As String
        
        ''' <summary>
        ''' STACKTRACE element text, kept as one plain string.
        ''' </summary>
        Private sTACKTRACEField As String
        
        ''' <summary>
        ''' Optional integer, paired with the flag in the next field.
        ''' </summary>
        Private eRROR_ELEMENT_INDEXField As Integer
        
        ''' <summary>
        ''' While False, ERROR_ELEMENT_INDEX is left out of the XML.
        ''' </summary>
        Private eRROR_ELEMENT_INDEXFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_TXN_ID() As Long
            Get
                Return Me.iNTL_TXN_IDField
            End Get
            Set
                Me.iNTL_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CLIENT_TXN_ID() As String
            Get
                Return Me.cLIENT_TXN_IDField
            End Get
            Set
                Me.cLIENT_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_CODE() As Integer
            Get
                ' A 0 here can mean either an explicit 0 or a missing element.
                Return Me.eRROR_CODEField
            End Get
            Set
                Me.eRROR_CODEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_SHORT_DES() As String
            Get
                Return Me.eRROR_SHORT_DESField
            End Get
            Set
                Me.eRROR_SHORT_DESField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_LONG_DES() As String
            Get
                Return Me.eRROR_LONG_DESField
            End Get
            Set
                Me.eRROR_LONG_DESField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STACKTRACE() As String
            Get
                Return Me.sTACKTRACEField
            End Get
            Set
                Me.sTACKTRACEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_ELEMENT_INDEX() As Integer
            Get
                ' Check ERROR_ELEMENT_INDEXSpecified before trusting this value after a read.
                Return Me.eRROR_ELEMENT_INDEXField
            End Get
            Set
                Me.eRROR_ELEMENT_INDEXField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ERROR_ELEMENT_INDEXSpecified() As Boolean
            Get
                ' True after reading only when the reply contained ERROR_ELEMENT_INDEX.
                Return Me.eRROR_ELEMENT_INDEXFieldSpecified
            End Get
            Set
                Me.eRROR_ELEMENT_INDEXFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class LOV_VALUEType
        
        ''' <summary>
        ''' Numeric id, always written since it has no flag.
        ''' </summary>
        Private lOV_IDField As Long
        
        ''' <summary>
        ''' Starts as the three characters apostrophe, N, apostrophe, which equals the DefaultValue
        ''' on LOV_CODE, so a new instance omits LOV_CODE when written.
        ''' </summary>
        Private lOV_CODEField As String = "'N'"
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property LOV_ID() As Long
            Get
                ' Returns 0 when the reply did not include LOV_ID.
                Return Me.lOV_IDField
            End Get
            Set
                Me.lOV_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token"),  _
         System.ComponentModel.DefaultValueAttribute("'N'")>  _
        Public Property LOV_CODE() As String
            Get
                ' When a reply has no LOV_CODE element, the field keeps its initial text rather
                ' than becoming Nothing.
                Return Me.lOV_CODEField
            End Get
            Set
                ' Assigning exactly the default text removes the element from the XML again.
                ' Nothing also omits it, and any other text is written.
                Me.lOV_CODEField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.w3.org/2005/05/xmlmime")>  _
    Public Class base64Binary
        
        ''' <summary>
        ''' MIME type text, written as a contentType attribute in the xmlmime namespace because its
        ''' Form is Qualified.
        ''' </summary>
        Private contentTypeField As String
        
        ''' <summary>
        ''' Raw bytes. The serializer turns them into Base64 text as the element's content and
        ''' decodes them back when reading.
        ''' </summary>
        Private valueField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property contentType() As String
            Get
                ' Returns the stored text, or Nothing when no attribute was present.
                Return Me.contentTypeField
            End Get
            Set
                ' Nothing leaves the contentType attribute off the element.
                Me.contentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                ' Returns the stored array itself, so changing its bytes changes what will be
                ' sent.
                Return Me.valueField
            End Get
            Set
                ' Nothing writes no text content, and an empty array writes empty content.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Enum FLAG_VALUE
        
        '''<remarks/>
        Y
        
        '''<remarks/>
        N
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Enum EARSIV_TYPE_VALUE
        
        '''<remarks/>
        INTERNET
        
        '''<remarks/>
        NORMAL
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Enum SUB_STATUS_VALUE
        
        '''<remarks/>
        [NEW]
        
        '''<remarks/>
        DRAFT
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Enum DOC_TYPE
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("KEBIR DEFTERI")>  _
        KEBIRDEFTERI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("YEVMIYE DEFTERI")>  _
        YEVMIYEDEFTERI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("KEBIR BERATI")>  _
        KEBIRBERATI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("YEVMIYE BERATI")>  _
        YEVMIYEBERATI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("GIB KEBIR BERATI")>  _
        GIBKEBIRBERATI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("GIB YEVMIYE BERATI")>  _
        GIBYEVMIYEBERATI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("DEFTER RAPORU")>  _
        DEFTERRAPORU
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveInvoiceWriteRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEmailEarchiveInvoiceRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEmailEarchiveInvoiceResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class SendSmsEarchiveInvoiceRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class SendSmsEarchiveInvoiceResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveInvoiceListRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveInvoiceListResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class MarkEArchiveInvoiceRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class MarkEArchiveInvoiceResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class EArchiveInvoiceCountRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class EArchiveInvoiceCountResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class AMOUNTType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class ENTITYBaseType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class FIND_KEYType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class SEARCH_KEYType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class SEARCH_RESULTType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://uri.etsi.org/01903/v1.3.2#")>  _
    Public Class SPUserNoticeType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://uri.etsi.org/01903/v1.3.2#")>  _
    Public Class QualifyingPropertiesReferenceType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://uri.etsi.org/01903/v1.3.2#")>  _
    Public Class QualifyingPropertiesType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://uri.etsi.org/01903/v1.3.2#")>  _
    Public Class GenericTimeStampType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://uri.etsi.org/01903/v1.3.2#")>  _
    Public Class ValidationDataType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
    Public Class SignaturePropertiesType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
    Public Class ManifestType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://earsiv.efatura.gov.tr")>  _
    Public Class baslikType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://earsiv.efatura.gov.tr")>  _
    Public Class faturaIptalType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://earsiv.efatura.gov.tr")>  _
    Public Class faturaType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub WriteToArchiveCompletedEventHandler(ByVal sender As Object, ByVal e As WriteToArchiveCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ReadFromArchiveCompletedEventHandler(ByVal sender As Object, ByVal e As ReadFromArchiveCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub CopyToArchiveCompletedEventHandler(ByVal sender As Object, ByVal e As CopyToArchiveCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ArchiveGenericDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As ArchiveGenericDocumentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GenericReadCompletedEventHandler(ByVal sender As Object, ByVal e As GenericReadCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub WriteToArchiveExtendedCompletedEventHandler(ByVal sender As Object, ByVal e As WriteToArchiveExtendedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ArchiveGetInvoiceInfoCompletedEventHandler(ByVal sender As Object, ByVal e As ArchiveGetInvoiceInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ReadEArchiveReportCompletedEventHandler(ByVal sender As Object, ByVal e As ReadEArchiveReportCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub CancelEArchiveInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As CancelEArchiveInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetEArchiveReportCompletedEventHandler(ByVal sender As Object, ByVal e As GetEArchiveReportCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetEArchiveInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As GetEArchiveInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetEArchiveInvoiceStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetEArchiveInvoiceStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub CancelEDefterCompletedEventHandler(ByVal sender As Object, ByVal e As CancelEDefterCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetGenericArchiveByPeriodCompletedEventHandler(ByVal sender As Object, ByVal e As GetGenericArchiveByPeriodCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetGenericArchiveStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetGenericArchiveStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetEmailEarchiveInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As GetEmailEarchiveInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendSmsEarchiveInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As SendSmsEarchiveInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetEArchiveInvoiceListCompletedEventHandler(ByVal sender As Object, ByVal e As GetEArchiveInvoiceListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub MarkEArchiveInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As MarkEArchiveInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub EArchiveInvoiceCountCompletedEventHandler(ByVal sender As Object, ByVal e As EArchiveInvoiceCountCompletedEventArgs)
End Namespace
