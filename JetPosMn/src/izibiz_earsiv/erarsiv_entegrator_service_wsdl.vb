' Declares the XML message shapes that XmlSerializer reads and writes for the archive service
' calls: generic archive status and period queries, CancelEDefter, e-archive invoice cancellation,
' invoice retrieval, report listing and report reading. Every request class carries a
' REQUEST_HEADER plus its own values, and every response class carries REQUEST_RETURN and
' ERROR_TYPE next to any payload. Apart from one constructor, the classes hold no logic: each
' property is a bare get/set over a private backing field, so the XML shape comes entirely from
' the serialization attributes. Value-type members paired with a ...Specified flag reach the wire
' only when that flag is True. Repeated elements map to arrays that callers should not assume are
' non-null.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace izibiz_earsiv
    
    ''' <summary>
    ''' This attribute set is repeated on every class below. XmlType puts the type in the archive
    ''' namespace, while the Unqualified form on each property writes the child elements without a
    ''' namespace. Serializable allows runtime serialization, and DebuggerStepThrough makes the
    ''' debugger step over the trivial accessors. This response holds a single GEN_ARCHIVE_DOC
    ''' payload together with the outcome members shared by all responses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetGenericArchiveStatusResponse
        
        ''' <summary>
        ''' Stays Nothing unless the reply contains a GEN_ARCHIVE_DOC element, so test it before use
        ''' rather than assuming a document came back.
        ''' </summary>
        Private gEN_ARCHIVE_DOCField As base64Binary
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' No element name is given, so the wire name is the property name itself. Renaming
        ''' GEN_ARCHIVE_DOC in code would silently change the XML element it maps to.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GEN_ARCHIVE_DOC() As base64Binary
            Get
                Return Me.gEN_ARCHIVE_DOCField
            End Get
            Set
                Me.gEN_ARCHIVE_DOCField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Filled only from a REQUEST_RETURN element in the reply. If that element is absent it
        ''' stays Nothing, so read it together with ERROR_TYPE.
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
    
    ''' <summary>
    ''' The request body is the header plus three plain strings. XmlSerializer writes them in the
    ''' order the properties are declared, so reordering these properties changes the element
    ''' sequence sent to the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetGenericArchiveStatusRequest
        
        ''' <summary>
        ''' Every request here starts with this header element. If it is left Nothing, no
        ''' REQUEST_HEADER element is written at all.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Private dONEMField As String
        
        ''' <summary>
        ''' DONEM_PARCA_SAYISI is typed String, so any number is formatted by the caller and sent
        ''' verbatim. Nothing in this class validates or pads it.
        ''' </summary>
        Private dONEM_PARCA_SAYISIField As String
        
        ''' <summary>
        ''' A DONEM_PARCA_KODU left as Nothing is omitted from the XML instead of being sent as an
        ''' empty element.
        ''' </summary>
        Private dONEM_PARCA_KODUField As String
        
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
        Public Property DONEM() As String
            Get
                Return Me.dONEMField
            End Get
            Set
                Me.dONEMField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DONEM_PARCA_SAYISI() As String
            Get
                Return Me.dONEM_PARCA_SAYISIField
            End Get
            Set
                Me.dONEM_PARCA_SAYISIField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DONEM_PARCA_KODU() As String
            Get
                Return Me.dONEM_PARCA_KODUField
            End Get
            Set
                Me.dONEM_PARCA_KODUField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same member layout as GetGenericArchiveStatusResponse. It is kept as its own type so that
    ''' each response maps to its own XML type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetGenericArchiveByPeriodResponse
        
        ''' <summary>
        ''' Nothing when the reply carries no GEN_ARCHIVE_DOC element.
        ''' </summary>
        Private gEN_ARCHIVE_DOCField As base64Binary
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GEN_ARCHIVE_DOC() As base64Binary
            Get
                Return Me.gEN_ARCHIVE_DOCField
            End Get
            Set
                Me.gEN_ARCHIVE_DOCField = value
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
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Query request made of the header, DONEM and VKN. All three are plain strings, written as
    ''' given and omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetGenericArchiveByPeriodRequest
        
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Private dONEMField As String
        
        ''' <summary>
        ''' The value is not checked or reformatted here. The string is serialized exactly as the
        ''' caller set it.
        ''' </summary>
        Private vKNField As String
        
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
        Public Property DONEM() As String
            Get
                Return Me.dONEMField
            End Get
            Set
                Me.dONEMField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property VKN() As String
            Get
                Return Me.vKNField
            End Get
            Set
                Me.vKNField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries no payload. The result of the cancellation can only be read from REQUEST_RETURN and
    ''' ERROR_TYPE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class CancelEDefterResponse
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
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
    
    ''' <summary>
    ''' One request can carry several CancelEDefterContent items, each with its own VKN and DONEM
    ''' pair, after a single header.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class CancelEDefterRequest
        
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        ''' <summary>
        ''' The array backing the repeated content elements. Nothing and an empty array both produce
        ''' no content elements.
        ''' </summary>
        Private cancelEDefterContentField() As CancelEDefterRequestCancelEDefterContent
        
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
        ''' The explicit element name flattens the array into sibling elements with no wrapper. For
        ''' example, a two-item array becomes two consecutive CancelEDefterContent elements directly
        ''' under the request, right after REQUEST_HEADER.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CancelEDefterContent", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CancelEDefterContent() As CancelEDefterRequestCancelEDefterContent()
            Get
                Return Me.cancelEDefterContentField
            End Get
            Set
                Me.cancelEDefterContentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AnonymousType marks this as an inline schema type. It appears only as the
    ''' CancelEDefterContent element of its parent and has no type name of its own on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class CancelEDefterRequestCancelEDefterContent
        
        ''' <summary>
        ''' Both members of this content item are strings. Either one is dropped from that item's
        ''' XML when Nothing.
        ''' </summary>
        Private vKNField As String
        
        Private dONEMField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property VKN() As String
            Get
                Return Me.vKNField
            End Get
            Set
                Me.vKNField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DONEM() As String
            Get
                Return Me.dONEMField
            End Get
            Set
                Me.dONEMField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The reply may hold several INVOICE payloads plus the outcome members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveInvoiceResponse
        
        ''' <summary>
        ''' Left Nothing when the reply contains no INVOICE elements, so check it before looping
        ''' over it.
        ''' </summary>
        Private iNVOICEField() As base64Binary
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' Each INVOICE element in the reply becomes one array entry, in document order. For
        ''' example, three INVOICE siblings deserialize into a three-element array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As base64Binary()
            Get
                Return Me.iNVOICEField
            End Get
            Set
                Me.iNVOICEField = value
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
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The request holds only the header and WEB_VALIDATION_KEY, sent as a plain string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveInvoiceRequest
        
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Private wEB_VALIDATION_KEYField As String
        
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
        ''' The key is passed through unchanged. A Nothing value omits the element entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property WEB_VALIDATION_KEY() As String
            Get
                Return Me.wEB_VALIDATION_KEYField
            End Get
            Set
                Me.wEB_VALIDATION_KEYField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One invoice row inside GetEArchiveReportResponse.INVOICE. It mixes strings with two Date
    ''' members and an Integer amount, none of which has a Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class REPORT_INVOICE
        
        Private iNVOICE_IDField As String
        
        Private uUIDField As String
        
        Private sTATUSField As String
        
        Private sTATUS_DESCField As String
        
        ''' <summary>
        ''' Date is a value type with no Specified companion. It is therefore always written, and a
        ''' reply without INVOICE_DATE leaves it at the Date default rather than Nothing.
        ''' </summary>
        Private iNVOICE_DATEField As Date
        
        Private cDATEField As Date
        
        ''' <summary>
        ''' Read as a whole number. Element text such as "150" loads as 150, while text with a
        ''' fractional part such as "150.75" makes deserialization of the whole response throw.
        ''' </summary>
        Private pAYABLE_AMOUNTField As Integer
        
        Private eMAIL_STATUSField As String
        
        Private eMAIL_STATUS_DESCField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_ID() As String
            Get
                Return Me.iNVOICE_IDField
            End Get
            Set
                Me.iNVOICE_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set
                Me.uUIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [STATUS]() As String
            Get
                Return Me.sTATUSField
            End Get
            Set
                Me.sTATUSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS_DESC() As String
            Get
                Return Me.sTATUS_DESCField
            End Get
            Set
                Me.sTATUS_DESCField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "date" maps this to a date-only XML value. Only the yyyy-MM-dd part is read or
        ''' written, and any time of day held in the Date is dropped on output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property INVOICE_DATE() As Date
            Get
                Return Me.iNVOICE_DATEField
            End Get
            Set
                Me.iNVOICE_DATEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are needed because CDATE collides with the VB CDate conversion keyword. With no
        ''' DataType this member uses the full dateTime form, so unlike INVOICE_DATE it keeps the
        ''' time of day.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [CDATE]() As Date
            Get
                Return Me.cDATEField
            End Get
            Set
                Me.cDATEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAYABLE_AMOUNT() As Integer
            Get
                Return Me.pAYABLE_AMOUNTField
            End Get
            Set
                Me.pAYABLE_AMOUNTField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EMAIL_STATUS and EMAIL_STATUS_DESC are independent strings. Nothing here ties the
        ''' description to the code.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EMAIL_STATUS() As String
            Get
                Return Me.eMAIL_STATUSField
            End Get
            Set
                Me.eMAIL_STATUSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EMAIL_STATUS_DESC() As String
            Get
                Return Me.eMAIL_STATUS_DESCField
            End Get
            Set
                Me.eMAIL_STATUS_DESCField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One report row holding four strings. Each one is Nothing when its element is missing from
    ''' the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class REPORT
        
        Private rEPORT_NOField As String
        
        Private rEPORT_PERIODField As String
        
        Private rEPORT_STATUSField As String
        
        Private rEPORT_SUB_STATUSField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REPORT_NO() As String
            Get
                Return Me.rEPORT_NOField
            End Get
            Set
                Me.rEPORT_NOField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REPORT_PERIOD() As String
            Get
                Return Me.rEPORT_PERIODField
            End Get
            Set
                Me.rEPORT_PERIODField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REPORT_STATUS() As String
            Get
                Return Me.rEPORT_STATUSField
            End Get
            Set
                Me.rEPORT_STATUSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REPORT_SUB_STATUS() As String
            Get
                Return Me.rEPORT_SUB_STATUSField
            End Get
            Set
                Me.rEPORT_SUB_STATUSField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The reply holds two separate repeated lists, REPORT rows and INVOICE rows. Nothing in this
    ''' class links an invoice row to a report row.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveReportResponse
        
        Private rEPORTField() As REPORT
        
        Private iNVOICEField() As REPORT_INVOICE
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' Flattened like the other arrays: each REPORT sibling element becomes one entry. The
        ''' property is Nothing when none arrive.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("REPORT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REPORT() As REPORT()
            Get
                Return Me.rEPORTField
            End Get
            Set
                Me.rEPORTField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The INVOICE element name here holds REPORT_INVOICE rows, whereas
        ''' GetEArchiveInvoiceResponse.INVOICE holds base64Binary. The same element name carries
        ''' different content depending on which response type is being read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As REPORT_INVOICE()
            Get
                Return Me.iNVOICEField
            End Get
            Set
                Me.iNVOICEField = value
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
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This is the only class with a constructor. Its two dates are optional through Specified
    ''' flags, and its status flag relies on a default value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveReportRequest
        
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Private rEPORT_PERIODField As String
        
        Private rEPORT_STATUS_FLAGField As String
        
        ''' <summary>
        ''' A Date cannot be Nothing, so START_DATESpecified is what decides whether this date is
        ''' sent at all.
        ''' </summary>
        Private sTART_DATEField As Date
        
        Private sTART_DATEFieldSpecified As Boolean
        
        Private eND_DATEField As Date
        
        Private eND_DATEFieldSpecified As Boolean
        
        ''' <summary>
        ''' Starting the field at "N" keeps a new request in line with the DefaultValue attribute on
        ''' REPORT_STATUS_FLAG. A fresh instance therefore serializes with that element omitted.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.rEPORT_STATUS_FLAGField = "N"
        End Sub
        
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
        Public Property REPORT_PERIOD() As String
            Get
                Return Me.rEPORT_PERIODField
            End Get
            Set
                Me.rEPORT_PERIODField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer leaves out an element whose value equals its DefaultValue. With "N" no
        ''' REPORT_STATUS_FLAG element is sent, with "Y" one is written, and Nothing also sends
        ''' none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute("N")>  _
        Public Property REPORT_STATUS_FLAG() As String
            Get
                Return Me.rEPORT_STATUS_FLAGField
            End Get
            Set
                Me.rEPORT_STATUS_FLAGField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This date is written only when START_DATESpecified is True. Setting START_DATE alone
        ''' sends nothing, and when the flag is on only the date part is written.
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
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. The serializer reads it to decide whether to
        ''' write START_DATE and sets it to True when START_DATE is present in incoming XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property START_DATESpecified() As Boolean
            Get
                Return Me.sTART_DATEFieldSpecified
            End Get
            Set
                Me.sTART_DATEFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' This member works on its own END_DATESpecified flag, independent of START_DATE. A range
        ''' with only one end can be sent, and nothing here checks that the end is not before the
        ''' start.
        ''' </summary>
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
    End Class
    
    ''' <summary>
    ''' Outcome-only reply: no payload beyond REQUEST_RETURN and ERROR_TYPE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class CancelEArchiveInvoiceResponse
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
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
    
    ''' <summary>
    ''' One header can be followed by several invoice cancellation items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class CancelEArchiveInvoiceRequest
        
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Private cancelEArsivInvoiceContentField() As CancelEArchiveInvoiceRequestCancelEArsivInvoiceContent
        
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
        ''' The wire name "CancelEArsivInvoiceContent" comes from this attribute string rather than
        ''' from the property name. For example, two items are written as two sibling elements with
        ''' that name and no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CancelEArsivInvoiceContent", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CancelEArsivInvoiceContent() As CancelEArchiveInvoiceRequestCancelEArsivInvoiceContent()
            Get
                Return Me.cancelEArsivInvoiceContentField
            End Get
            Set
                Me.cancelEArsivInvoiceContentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Inline content type for one cancellation item. Three value-type members (UPLOAD_FLAG,
    ''' IPTAL_TARIHI, TOPLAM_TUTAR) each have a Specified flag, while the strings and
    ''' INVOICE_CONTENT are omitted whenever they are Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class CancelEArchiveInvoiceRequestCancelEArsivInvoiceContent
        
        ''' <summary>
        ''' Written only when UPLOAD_FLAGSpecified is True. When the flag is False this value is
        ''' ignored on output whatever it holds.
        ''' </summary>
        Private uPLOAD_FLAGField As FLAG_VALUE
        
        Private uPLOAD_FLAGFieldSpecified As Boolean
        
        Private fATURA_UUIDField As String
        
        Private fATURA_IDField As String
        
        Private eARSIV_CANCEL_EMAILField As String
        
        ''' <summary>
        ''' A plain string with no Specified companion: it is sent as given, or omitted when
        ''' Nothing.
        ''' </summary>
        Private dELETE_FLAGField As String
        
        ''' <summary>
        ''' Date-only value that is sent only when IPTAL_TARIHISpecified is True. On input the flag
        ''' turns True when the element appears.
        ''' </summary>
        Private iPTAL_TARIHIField As Date
        
        Private iPTAL_TARIHIFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when TOPLAM_TUTARSpecified is True. For example, 118.00D with the flag set is
        ''' written as 118.00, but with the flag False the element is omitted even for a non-zero
        ''' amount.
        ''' </summary>
        Private tOPLAM_TUTARField As Decimal
        
        Private tOPLAM_TUTARFieldSpecified As Boolean
        
        ''' <summary>
        ''' INVOICE_CONTENT is a reference member, so leaving it Nothing removes the element from
        ''' this item.
        ''' </summary>
        Private iNVOICE_CONTENTField As base64Binary
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UPLOAD_FLAG() As FLAG_VALUE
            Get
                Return Me.uPLOAD_FLAGField
            End Get
            Set
                Me.uPLOAD_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UPLOAD_FLAGSpecified() As Boolean
            Get
                Return Me.uPLOAD_FLAGFieldSpecified
            End Get
            Set
                Me.uPLOAD_FLAGFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FATURA_UUID() As String
            Get
                Return Me.fATURA_UUIDField
            End Get
            Set
                Me.fATURA_UUIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FATURA_ID() As String
            Get
                Return Me.fATURA_IDField
            End Get
            Set
                Me.fATURA_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARSIV_CANCEL_EMAIL() As String
            Get
                Return Me.eARSIV_CANCEL_EMAILField
            End Get
            Set
                Me.eARSIV_CANCEL_EMAILField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DELETE_FLAG() As String
            Get
                Return Me.dELETE_FLAGField
            End Get
            Set
                Me.dELETE_FLAGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property IPTAL_TARIHI() As Date
            Get
                Return Me.iPTAL_TARIHIField
            End Get
            Set
                Me.iPTAL_TARIHIField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IPTAL_TARIHISpecified() As Boolean
            Get
                Return Me.iPTAL_TARIHIFieldSpecified
            End Get
            Set
                Me.iPTAL_TARIHIFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property TOPLAM_TUTAR() As Decimal
            Get
                Return Me.tOPLAM_TUTARField
            End Get
            Set
                Me.tOPLAM_TUTARField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TOPLAM_TUTARSpecified() As Boolean
            Get
                Return Me.tOPLAM_TUTARFieldSpecified
            End Get
            Set
                Me.tOPLAM_TUTARFieldSpecified = value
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
    
    ''' <summary>
    ''' The reply may return several EARCHIVEREPORT payloads plus the outcome members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ReadEArchiveReportResponse
        
        Private eARCHIVEREPORTField() As base64Binary
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' Each EARCHIVEREPORT sibling becomes one array entry in document order. The array stays
        ''' Nothing when the reply has none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EARCHIVEREPORT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EARCHIVEREPORT() As base64Binary()
            Get
                Return Me.eARCHIVEREPORTField
            End Get
            Set
                Me.eARCHIVEREPORTField = value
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
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The request is the header plus a single RAPOR_NO string, passed through unchanged and
    ''' omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ReadEArchiveReportRequest
        
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Private rAPOR_NOField As String
        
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
        Public Property RAPOR_NO() As String
            Get
                Return Me.rAPOR_NOField
            End Get
            Set
                Me.rAPOR_NOField = value
            End Set
        End Property
    End Class
    
End Namespace
