' Defines the XML message classes that XmlSerializer uses to talk to an archive web service.
' Request types pair a REQUEST_HEADER with repeated payload entries, and response types carry
' REQUEST_RETURN and ERROR_TYPE next to any returned data. GenericReadRequest lists DOCUMENT
' entries and GenericReadResponse brings back GEN_ARCHIVE_DOC items; ArchiveGenericDocumentRequest
' sends GENERIC_CONTENT records; ArchiveInvoiceExtendedRequest wraps INVOICE_PROPERTIES entries
' that each nest EARSIV_PROPERTIES and PDF_PROPERTIES. Every class is a set of private fields
' behind plain get/set properties, so the wire format comes from the attributes: unqualified child
' elements, Specified flags that gate optional value types, and DefaultValue markers that drop
' elements equal to their default. The classes share no state, and the only ordering need is to
' fill a request fully before it is serialized.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace izibiz_earsiv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class GenericReadResponse
        
        ''' <summary>
        ''' Backing array for GEN_ARCHIVE_DOC; it stays Nothing until a caller or the reader assigns
        ''' it, so code that walks the returned documents has to handle Nothing before indexing.
        ''' </summary>
        Private gEN_ARCHIVE_DOCField() As base64Binary
        
        ''' <summary>
        ''' Reference-typed, so it starts as Nothing and stays Nothing after reading if the reply
        ''' has no REQUEST_RETURN element.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' The array carries XmlElement rather than XmlArray, so each item becomes its own
        ''' GEN_ARCHIVE_DOC element directly under the response, with no wrapping container; three
        ''' items give three sibling elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GEN_ARCHIVE_DOC", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GEN_ARCHIVE_DOC() As base64Binary()
            Get
                Return Me.gEN_ARCHIVE_DOCField
            End Get
            Set
                ' The setter keeps the array reference it is given rather than a copy, so later
                ' changes the caller makes to that array show up here.
                Me.gEN_ARCHIVE_DOCField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unqualified form writes the child element with no namespace, even though the enclosing
        ''' type sits in the archive namespace; a reply that qualifies this element would not match
        ''' the property, and the property would stay Nothing.
        ''' </summary>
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
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class GenericReadRequest
        
        ''' <summary>
        ''' Header element sent ahead of the DOCUMENT entries; when it is Nothing, XmlSerializer
        ''' leaves the element out of the request.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        ''' <summary>
        ''' Each entry names one document to read; the array order is the order the DOCUMENT
        ''' elements appear in the request.
        ''' </summary>
        Private dOCUMENTField() As GenericReadRequestDOCUMENT
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A flat repeated element: two entries produce two DOCUMENT siblings under the request,
        ''' and a Nothing array produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DOCUMENT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DOCUMENT() As GenericReadRequestDOCUMENT()
            Get
                Return Me.dOCUMENTField
            End Get
            Set
                Me.dOCUMENTField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class GenericReadRequestDOCUMENT
        
        ''' <summary>
        ''' The type is marked AnonymousType, so it has no schema type name of its own and appears
        ''' only as the content of a DOCUMENT element. Its string fields are optional, and any left
        ''' Nothing is omitted from that element.
        ''' </summary>
        Private dONEMField As String
        
        Private dOC_NAMEField As String
        
        ''' <summary>
        ''' The property below shares the name of its type, DOC_TYPE; code added to this partial
        ''' class should keep the two apart with care.
        ''' </summary>
        Private dOC_TYPEField As DOC_TYPE
        
        Private sUBE_NOField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DONEM() As String
            Get
                Return Me.dONEMField
            End Get
            Set
                Me.dONEMField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DOC_NAME() As String
            Get
                Return Me.dOC_NAMEField
            End Get
            Set
                Me.dOC_NAMEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DOC_TYPE() As DOC_TYPE
            Get
                Return Me.dOC_TYPEField
            End Get
            Set
                Me.dOC_TYPEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property SUBE_NO() As String
            Get
                Return Me.sUBE_NOField
            End Get
            Set
                Me.sUBE_NOField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class ArchiveGenericDocumentResponse
        
        ''' <summary>
        ''' This response carries only status, with no payload array, so the outcome of an archive
        ''' call is read from REQUEST_RETURN and ERROR_TYPE alone.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        ''' <summary>
        ''' Nothing unless the reply contains an ERROR_TYPE element.
        ''' </summary>
        Private eRROR_TYPEField As REQUEST_ERRORType
        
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
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class GENERIC_CONTENT
        
        ''' <summary>
        ''' GENERIC_CONTENT describes one record to archive. Its string fields are independent
        ''' optional elements, so a record may fill only the ones it needs, and each one left
        ''' Nothing is dropped from the output.
        ''' </summary>
        Private fILE_NAMEField As String
        
        ''' <summary>
        ''' Six PAR_INDEX strings and six FIX_PAR strings follow. Nothing ties one slot to another,
        ''' so PAR_INDEX3 can be sent while PAR_INDEX1 is left out.
        ''' </summary>
        Private pAR_INDEX1Field As String
        
        Private pAR_INDEX2Field As String
        
        Private pAR_INDEX3Field As String
        
        Private pAR_INDEX4Field As String
        
        Private pAR_INDEX5Field As String
        
        Private pAR_INDEX6Field As String
        
        Private fIX_PAR1Field As String
        
        Private fIX_PAR2Field As String
        
        Private fIX_PAR3Field As String
        
        Private fIX_PAR4Field As String
        
        Private fIX_PAR5Field As String
        
        Private fIX_PAR6Field As String
        
        ''' <summary>
        ''' Date is a value type and can't be Nothing, so DATE_INDEX1 is paired with the Specified
        ''' flag that follows. While that flag is False the date is never written, whatever value it
        ''' holds.
        ''' </summary>
        Private dATE_INDEX1Field As Date
        
        ''' <summary>
        ''' Starts False, so a newly built record sends no DATE_INDEX1 until the caller sets both
        ''' the date and this flag. On reading, XmlSerializer sets the flag to True when the element
        ''' is present.
        ''' </summary>
        Private dATE_INDEX1FieldSpecified As Boolean
        
        ''' <summary>
        ''' Same pairing as DATE_INDEX1: the value is written only while dATE_INDEX2FieldSpecified
        ''' is True.
        ''' </summary>
        Private dATE_INDEX2Field As Date
        
        Private dATE_INDEX2FieldSpecified As Boolean
        
        ''' <summary>
        ''' Same pairing again, gated by dATE_INDEX3FieldSpecified.
        ''' </summary>
        Private dATE_INDEX3Field As Date
        
        Private dATE_INDEX3FieldSpecified As Boolean
        
        ''' <summary>
        ''' No initializer and no default, so ARCHIVE_TYPE is Nothing and omitted unless the caller
        ''' sets it.
        ''' </summary>
        Private aRCHIVE_TYPEField As String
        
        ''' <summary>
        ''' The initializer and the DefaultValue attribute on ARCHIVE_SUB_TYPE use the same text. A
        ''' record that never touches the property therefore writes no element, and reading a record
        ''' without one leaves the value at that same text.
        ''' </summary>
        Private aRCHIVE_SUB_TYPEField As String = "NORMAL"
        
        ''' <summary>
        ''' FILE_TYPE, DIRECTION, PARSE_FLAG and OVERRIDE are plain strings rather than FLAG_VALUE
        ''' or another enum, so this class enforces no set of allowed values for them.
        ''' </summary>
        Private fILE_TYPEField As String
        
        Private dIRECTIONField As String
        
        Private pARSE_FLAGField As String
        
        Private oVERRIDEField As String
        
        ''' <summary>
        ''' Payload for the record, kept as an array of base64Binary items that is written as
        ''' repeated CONTENT elements.
        ''' </summary>
        Private cONTENTField() As base64Binary
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FILE_NAME() As String
            Get
                Return Me.fILE_NAMEField
            End Get
            Set
                Me.fILE_NAMEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAR_INDEX1() As String
            Get
                Return Me.pAR_INDEX1Field
            End Get
            Set
                Me.pAR_INDEX1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAR_INDEX2() As String
            Get
                Return Me.pAR_INDEX2Field
            End Get
            Set
                Me.pAR_INDEX2Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAR_INDEX3() As String
            Get
                Return Me.pAR_INDEX3Field
            End Get
            Set
                Me.pAR_INDEX3Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAR_INDEX4() As String
            Get
                Return Me.pAR_INDEX4Field
            End Get
            Set
                Me.pAR_INDEX4Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAR_INDEX5() As String
            Get
                Return Me.pAR_INDEX5Field
            End Get
            Set
                Me.pAR_INDEX5Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAR_INDEX6() As String
            Get
                Return Me.pAR_INDEX6Field
            End Get
            Set
                Me.pAR_INDEX6Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FIX_PAR1() As String
            Get
                Return Me.fIX_PAR1Field
            End Get
            Set
                Me.fIX_PAR1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FIX_PAR2() As String
            Get
                Return Me.fIX_PAR2Field
            End Get
            Set
                Me.fIX_PAR2Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FIX_PAR3() As String
            Get
                Return Me.fIX_PAR3Field
            End Get
            Set
                Me.fIX_PAR3Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FIX_PAR4() As String
            Get
                Return Me.fIX_PAR4Field
            End Get
            Set
                Me.fIX_PAR4Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FIX_PAR5() As String
            Get
                Return Me.fIX_PAR5Field
            End Get
            Set
                Me.fIX_PAR5Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FIX_PAR6() As String
            Get
                Return Me.fIX_PAR6Field
            End Get
            Set
                Me.fIX_PAR6Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date writes only the calendar part in xs:date form and drops the time of day,
        ''' so a value holding 15:30 on some day reads back as midnight of that day.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property DATE_INDEX1() As Date
            Get
                Return Me.dATE_INDEX1Field
            End Get
            Set
                Me.dATE_INDEX1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer pairs it with DATE_INDEX1
        ''' by the name plus Specified, so renaming either property breaks the pairing, and the date
        ''' would then be written every time.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DATE_INDEX1Specified() As Boolean
            Get
                Return Me.dATE_INDEX1FieldSpecified
            End Get
            Set
                Me.dATE_INDEX1FieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' xs:date only, as with DATE_INDEX1; a time of day is not kept.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property DATE_INDEX2() As Date
            Get
                Return Me.dATE_INDEX2Field
            End Get
            Set
                Me.dATE_INDEX2Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True together with DATE_INDEX2, or the date is silently left out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DATE_INDEX2Specified() As Boolean
            Get
                Return Me.dATE_INDEX2FieldSpecified
            End Get
            Set
                Me.dATE_INDEX2FieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' xs:date only; the time of day is dropped on output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property DATE_INDEX3() As Date
            Get
                Return Me.dATE_INDEX3Field
            End Get
            Set
                Me.dATE_INDEX3Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gates DATE_INDEX3 in the same way as the two flags above.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DATE_INDEX3Specified() As Boolean
            Get
                Return Me.dATE_INDEX3FieldSpecified
            End Get
            Set
                Me.dATE_INDEX3FieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ARCHIVE_TYPE() As String
            Get
                Return Me.aRCHIVE_TYPEField
            End Get
            Set
                Me.aRCHIVE_TYPEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When the value equals the DefaultValue text, XmlSerializer leaves the element out. For
        ''' example, keeping the initial value sends nothing, while any other text is written as
        ''' ARCHIVE_SUB_TYPE. Setting it to Nothing also omits it, but a later read then restores
        ''' the initializer value, not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute("NORMAL")>  _
        Public Property ARCHIVE_SUB_TYPE() As String
            Get
                Return Me.aRCHIVE_SUB_TYPEField
            End Get
            Set
                Me.aRCHIVE_SUB_TYPEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FILE_TYPE() As String
            Get
                Return Me.fILE_TYPEField
            End Get
            Set
                Me.fILE_TYPEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DIRECTION() As String
            Get
                Return Me.dIRECTIONField
            End Get
            Set
                Me.dIRECTIONField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PARSE_FLAG() As String
            Get
                Return Me.pARSE_FLAGField
            End Get
            Set
                Me.pARSE_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property OVERRIDE() As String
            Get
                Return Me.oVERRIDEField
            End Get
            Set
                Me.oVERRIDEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flat repeated element: each base64Binary item becomes one CONTENT sibling, in array
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CONTENT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CONTENT() As base64Binary()
            Get
                Return Me.cONTENTField
            End Get
            Set
                Me.cONTENTField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class ArchiveGenericDocumentRequest
        
        ''' <summary>
        ''' Header sent ahead of the GENERIC_CONTENT records.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        ''' <summary>
        ''' One GENERIC_CONTENT object per record to archive; a single request can carry several.
        ''' </summary>
        Private gENERIC_CONTENTField() As GENERIC_CONTENT
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No wrapper element: the records appear as GENERIC_CONTENT siblings directly under the
        ''' request. A Nothing array writes none of them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GENERIC_CONTENT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GENERIC_CONTENT() As GENERIC_CONTENT()
            Get
                Return Me.gENERIC_CONTENTField
            End Get
            Set
                Me.gENERIC_CONTENTField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class ArchiveInvoiceExtendedResponse
        
        ''' <summary>
        ''' Same status pair as the generic archive response; this type also carries INVOICE_ID.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' Returned as a string. It stays Nothing when the reply holds no INVOICE_ID, so callers
        ''' must check it before use.
        ''' </summary>
        Private iNVOICE_IDField As String
        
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
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_ID() As String
            Get
                Return Me.iNVOICE_IDField
            End Get
            Set
                Me.iNVOICE_IDField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class PDF_PROPERTIES
        
        ''' <summary>
        ''' The initializer and DefaultValue are both FLAG_VALUE.N. An untouched object therefore
        ''' writes no EARSIV_PDF_FLAG element, and only a value other than N reaches the XML. A
        ''' reply without the element reads back as N.
        ''' </summary>
        Private eARSIV_PDF_FLAGField As FLAG_VALUE = FLAG_VALUE.N
        
        ''' <summary>
        ''' Same default handling as EARSIV_PDF_FLAG: N is never written, and an absent element
        ''' reads as N.
        ''' </summary>
        Private pDF_SIGNATURE_FLAGField As FLAG_VALUE = FLAG_VALUE.N
        
        ''' <summary>
        ''' PDF_NAME, EARCHIVE_PDF_XSLT_FILENAME and EARCHIVE_PDF_VISUALSIGN_FILE are optional
        ''' strings that are omitted when Nothing.
        ''' </summary>
        Private pDF_NAMEField As String
        
        Private eARCHIVE_PDF_XSLT_FILENAMEField As String
        
        ''' <summary>
        ''' A single base64Binary rather than an array, so PDF_CONTENT appears at most once.
        ''' </summary>
        Private pDF_CONTENTField As base64Binary
        
        Private eARCHIVE_PDF_VISUALSIGN_FILEField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute(FLAG_VALUE.N)>  _
        Public Property EARSIV_PDF_FLAG() As FLAG_VALUE
            Get
                Return Me.eARSIV_PDF_FLAGField
            End Get
            Set
                Me.eARSIV_PDF_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute(FLAG_VALUE.N)>  _
        Public Property PDF_SIGNATURE_FLAG() As FLAG_VALUE
            Get
                Return Me.pDF_SIGNATURE_FLAGField
            End Get
            Set
                Me.pDF_SIGNATURE_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PDF_NAME() As String
            Get
                Return Me.pDF_NAMEField
            End Get
            Set
                Me.pDF_NAMEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARCHIVE_PDF_XSLT_FILENAME() As String
            Get
                Return Me.eARCHIVE_PDF_XSLT_FILENAMEField
            End Get
            Set
                Me.eARCHIVE_PDF_XSLT_FILENAMEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PDF_CONTENT() As base64Binary
            Get
                Return Me.pDF_CONTENTField
            End Get
            Set
                Me.pDF_CONTENTField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARCHIVE_PDF_VISUALSIGN_FILE() As String
            Get
                Return Me.eARCHIVE_PDF_VISUALSIGN_FILEField
            End Get
            Set
                Me.eARCHIVE_PDF_VISUALSIGN_FILEField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class EARSIV_PROPERTIES
        
        ''' <summary>
        ''' Has no initializer, no DefaultValue and no Specified flag, so EARSIV_TYPE is written on
        ''' every serialization, even when the caller never set it.
        ''' </summary>
        Private eARSIV_TYPEField As EARSIV_TYPE_VALUE
        
        ''' <summary>
        ''' DefaultValue matches the initializer N, so the email flag is sent only when it is set to
        ''' something other than N.
        ''' </summary>
        Private eARSIV_EMAIL_FLAGField As FLAG_VALUE = FLAG_VALUE.N
        
        ''' <summary>
        ''' Each address becomes its own EARSIV_EMAIL element, in array order; a Nothing array sends
        ''' no addresses.
        ''' </summary>
        Private eARSIV_EMAILField() As String
        
        ''' <summary>
        ''' NEW is bracketed because it is a Visual Basic keyword. With DefaultValue set to the same
        ''' member, SUB_STATUS is left out of the XML whenever it is NEW.
        ''' </summary>
        Private sUB_STATUSField As SUB_STATUS_VALUE = SUB_STATUS_VALUE.[NEW]
        
        ''' <summary>
        ''' Zero is a legal Integer, so the Specified flag that follows, not the value, decides
        ''' whether the id is sent. A value of 0 with the flag True writes 0; with the flag False,
        ''' nothing is written.
        ''' </summary>
        Private aRCH_INVOICE_IDField As Integer
        
        ''' <summary>
        ''' Starts False; a caller that assigns ARCH_INVOICE_ID must also set this flag, or the id
        ''' never leaves the process.
        ''' </summary>
        Private aRCH_INVOICE_IDFieldSpecified As Boolean
        
        Private sERIField As String
        
        ''' <summary>
        ''' Unlike EARSIV_EMAIL_FLAG, this flag has no DefaultValue. Its presence in the XML depends
        ''' only on eARCHIVE_TEST_FLAGFieldSpecified, so even N is written once that flag is True.
        ''' </summary>
        Private eARCHIVE_TEST_FLAGField As FLAG_VALUE
        
        ''' <summary>
        ''' False by default, which keeps EARCHIVE_TEST_FLAG out of the request until it is set
        ''' True.
        ''' </summary>
        Private eARCHIVE_TEST_FLAGFieldSpecified As Boolean
        
        ''' <summary>
        ''' A string, not FLAG_VALUE like the email flag, so it follows the plain rule for strings:
        ''' it is written when set and omitted when Nothing.
        ''' </summary>
        Private eARSIV_SMS_FLAGField As String
        
        Private sMS_PHONE_NUMBERField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARSIV_TYPE() As EARSIV_TYPE_VALUE
            Get
                Return Me.eARSIV_TYPEField
            End Get
            Set
                Me.eARSIV_TYPEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute(FLAG_VALUE.N)>  _
        Public Property EARSIV_EMAIL_FLAG() As FLAG_VALUE
            Get
                Return Me.eARSIV_EMAIL_FLAGField
            End Get
            Set
                Me.eARSIV_EMAIL_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("EARSIV_EMAIL", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARSIV_EMAIL() As String()
            Get
                Return Me.eARSIV_EMAILField
            End Get
            Set
                Me.eARSIV_EMAILField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute(SUB_STATUS_VALUE.[NEW])>  _
        Public Property SUB_STATUS() As SUB_STATUS_VALUE
            Get
                Return Me.sUB_STATUSField
            End Get
            Set
                Me.sUB_STATUSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ARCH_INVOICE_ID() As Integer
            Get
                Return Me.aRCH_INVOICE_IDField
            End Get
            Set
                Me.aRCH_INVOICE_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ARCH_INVOICE_IDSpecified() As Boolean
            Get
                Return Me.aRCH_INVOICE_IDFieldSpecified
            End Get
            Set
                Me.aRCH_INVOICE_IDFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property SERI() As String
            Get
                Return Me.sERIField
            End Get
            Set
                Me.sERIField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARCHIVE_TEST_FLAG() As FLAG_VALUE
            Get
                Return Me.eARCHIVE_TEST_FLAGField
            End Get
            Set
                Me.eARCHIVE_TEST_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EARCHIVE_TEST_FLAGSpecified() As Boolean
            Get
                Return Me.eARCHIVE_TEST_FLAGFieldSpecified
            End Get
            Set
                Me.eARCHIVE_TEST_FLAGFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARSIV_SMS_FLAG() As String
            Get
                Return Me.eARSIV_SMS_FLAGField
            End Get
            Set
                Me.eARSIV_SMS_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property SMS_PHONE_NUMBER() As String
            Get
                Return Me.sMS_PHONE_NUMBERField
            End Get
            Set
                Me.sMS_PHONE_NUMBERField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class ArchiveInvoiceExtendedRequest
        
        ''' <summary>
        ''' Header written before the invoice entries.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        ''' <summary>
        ''' Each entry describes one invoice to archive, together with its EARSIV and PDF options.
        ''' </summary>
        Private archiveInvoiceExtendedContentField() As ArchiveInvoiceExtendedContentINVOICE_PROPERTIES
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray together with XmlArrayItem nests the entries, unlike the flat arrays elsewhere
        ''' in this namespace. One ArchiveInvoiceExtendedContent element wraps one
        ''' INVOICE_PROPERTIES child per item, so two items give one wrapper with two children.
        ''' IsNullable false means a Nothing item is written with no xsi:nil marker.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("INVOICE_PROPERTIES", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property ArchiveInvoiceExtendedContent() As ArchiveInvoiceExtendedContentINVOICE_PROPERTIES()
            Get
                Return Me.archiveInvoiceExtendedContentField
            End Get
            Set
                Me.archiveInvoiceExtendedContentField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class ArchiveInvoiceExtendedContentINVOICE_PROPERTIES
        
        ''' <summary>
        ''' Starts at N but has no DefaultValue, so unlike the PDF flags it is written on every
        ''' serialization, including when it is still N.
        ''' </summary>
        Private eARSIV_FLAGField As FLAG_VALUE = FLAG_VALUE.N
        
        ''' <summary>
        ''' Nested EARSIV_PROPERTIES object; when it is Nothing the whole EARSIV_PROPERTIES element,
        ''' and every option inside it, is left out.
        ''' </summary>
        Private eARSIV_PROPERTIESField As EARSIV_PROPERTIES
        
        ''' <summary>
        ''' Nested PDF options; Nothing omits the element, and the PDF flags' N defaults then never
        ''' reach the XML at all.
        ''' </summary>
        Private pDF_PROPERTIESField As PDF_PROPERTIES
        
        ''' <summary>
        ''' Optional free-text string, dropped when Nothing.
        ''' </summary>
        Private aRCHIVE_NOTEField As String
        
        ''' <summary>
        ''' A single base64Binary that holds the invoice payload, written once as INVOICE_CONTENT.
        ''' </summary>
        Private iNVOICE_CONTENTField As base64Binary
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARSIV_FLAG() As FLAG_VALUE
            Get
                Return Me.eARSIV_FLAGField
            End Get
            Set
                Me.eARSIV_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARSIV_PROPERTIES() As EARSIV_PROPERTIES
            Get
                Return Me.eARSIV_PROPERTIESField
            End Get
            Set
                Me.eARSIV_PROPERTIESField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PDF_PROPERTIES() As PDF_PROPERTIES
            Get
                Return Me.pDF_PROPERTIESField
            End Get
            Set
                Me.pDF_PROPERTIESField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ARCHIVE_NOTE() As String
            Get
                Return Me.aRCHIVE_NOTEField
            End Get
            Set
                Me.aRCHIVE_NOTEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_CONTENT() As base64Binary
            Get
                Return Me.iNVOICE_CONTENTField
            End Get
            Set
                Me.iNVOICE_CONTENTField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Partial Public Class EARCHIVE_INVOICE
        
        ''' <summary>
        ''' The only member of EARCHIVE_INVOICE; a Nothing header leaves the type as an empty
        ''' element.
        ''' </summary>
        Private hEADERField As EARCHIVE_INVOICEHEADER
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property HEADER() As EARCHIVE_INVOICEHEADER
            Get
                Return Me.hEADERField
            End Get
            Set
                Me.hEADERField = value
            End Set
        End Property
    End Class
    
End Namespace
