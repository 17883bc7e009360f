' Defines the XML shapes of the requests, responses and invoice headers exchanged with an
' e-archive invoice SOAP service, plus event-argument classes that deliver results of asynchronous
' calls. Requests start with a REQUEST_HEADER followed by identifiers such as UUIDs, an invoice id
' or paging numbers. Responses carry a REQUEST_RETURN and an ERROR_TYPE, sometimes with a payload
' array. The data classes only store values: each property wraps one private field, and its
' attribute fixes the element name and namespace form used by XmlSerializer. Each completion class
' hands back the first slot of an object array, cast to the typed response, once the base class
' reports no error or cancellation.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Xml.Schema

Namespace izibiz_earsiv
    ''' <summary>
    ''' Holds the header fields of one e-archive invoice. AnonymousType:=True ties it to a schema
    ''' type that has no name of its own. Every value except REPORT_ID is the raw text of its
    ''' element, so dates, profiles and status codes pass through exactly as received or set, with
    ''' no parsing or format check anywhere in this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class EARCHIVE_INVOICEHEADER

        ''' <summary>
        ''' All backing fields in this file follow one pattern: a lower-cased first letter plus
        ''' "Field", read and written only by the matching property. Because the class is
        ''' Serializable, runtime serialization stores these fields by name, while the XML form
        ''' depends only on the property names and attributes.
        ''' </summary>
        Private iNVOICE_IDField As String

        Private pROFILEField As String

        Private uUIDField As String

        Private iNVOICE_DATEField As String

        Private sTATUSField As String

        Private sTATUS_DESCField As String

        Private eMAIL_STATUSField As String

        Private eMAIL_STATUS_DESCField As String

        ''' <summary>
        ''' REPORT_ID is the only value-typed member here, so it can never be Nothing. An unset id
        ''' is simply 0, and rEPORT_IDFieldSpecified is what records whether the element is present
        ''' at all.
        ''' </summary>
        Private rEPORT_IDField As Integer

        Private rEPORT_IDFieldSpecified As Boolean

        Private wEB_KEYField As String

        ''' <summary>
        ''' Unqualified form writes and matches the child element without the archive namespace. If
        ''' this were made Qualified, incoming INVOICE_ID elements with no namespace would no longer
        ''' match, and the property would stay Nothing after a read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_ID() As String
            Get
                Return Me.iNVOICE_IDField
            End Get
            Set(ByVal value As String)
                Me.iNVOICE_IDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PROFILE() As String
            Get
                Return Me.pROFILEField
            End Get
            Set(ByVal value As String)
                Me.pROFILEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set(ByVal value As String)
                Me.uUIDField = value
            End Set
        End Property

        ''' <summary>
        ''' INVOICE_DATE is a String, not a Date, so no culture or time-zone conversion happens.
        ''' Whatever text arrives, for example an ISO timestamp, is returned unchanged, and the
        ''' caller must parse it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_DATE() As String
            Get
                Return Me.iNVOICE_DATEField
            End Get
            Set(ByVal value As String)
                Me.iNVOICE_DATEField = value
            End Set
        End Property

        ''' <summary>
        ''' STATUS and STATUS_DESC are separate elements. Nothing here links a code to its
        ''' description, so setting one leaves the other as it was.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS() As String
            Get
                Return Me.sTATUSField
            End Get
            Set(ByVal value As String)
                Me.sTATUSField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS_DESC() As String
            Get
                Return Me.sTATUS_DESCField
            End Get
            Set(ByVal value As String)
                Me.sTATUS_DESCField = value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing string makes the serializer omit this element entirely, while an empty string
        ''' writes an empty element. The two cases therefore look different on the wire, and the
        ''' same holds for every String property in this file.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EMAIL_STATUS() As String
            Get
                Return Me.eMAIL_STATUSField
            End Get
            Set(ByVal value As String)
                Me.eMAIL_STATUSField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EMAIL_STATUS_DESC() As String
            Get
                Return Me.eMAIL_STATUS_DESCField
            End Get
            Set(ByVal value As String)
                Me.eMAIL_STATUS_DESCField = value
            End Set
        End Property

        ''' <summary>
        ''' REPORT_ID is written only when REPORT_IDSpecified is True. With REPORT_ID = 0 and the
        ''' flag False, no REPORT_ID element appears. With the flag True, the output contains an
        ''' explicit REPORT_ID element with the value 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REPORT_ID() As Integer
            Get
                Return Me.rEPORT_IDField
            End Get
            Set(ByVal value As Integer)
                Me.rEPORT_IDField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag itself off the wire. The serializer recognises the
        ''' "&lt;member&gt;Specified" naming pattern and uses the flag to decide whether REPORT_ID
        ''' is written. On read, it sets the flag True only when a REPORT_ID element was present,
        ''' which tells an explicit zero apart from an absent id.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property REPORT_IDSpecified() As Boolean
            Get
                Return Me.rEPORT_IDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.rEPORT_IDFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' WEB_KEY is passed through as text like the other header strings. The serializer writes
        ''' elements in the order the properties are declared, so moving a property changes the
        ''' element sequence the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property WEB_KEY() As String
            Get
                Return Me.wEB_KEYField
            End Get
            Set(ByVal value As String)
                Me.wEB_KEYField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response to a status query for one or more e-archive invoices. It carries the INVOICE items,
    ''' the REQUEST_RETURN and the ERROR_TYPE. This class raises no exception for a failed request,
    ''' so any error reaches the caller only as data in these properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveInvoiceStatusResponse

        Private iNVOICEField() As EARCHIVE_INVOICE

        Private rEQUEST_RETURNField As REQUEST_RETURNType

        Private eRROR_TYPEField As REQUEST_ERRORType

        ''' <summary>
        ''' A named XmlElementAttribute on an array maps each item to its own repeated INVOICE
        ''' element, with no wrapper element. A response containing two INVOICE elements yields a
        ''' two-item array. A Nothing array writes no INVOICE elements at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property INVOICE() As EARCHIVE_INVOICE()
            Get
                Return Me.iNVOICEField
            End Get
            Set(ByVal value As EARCHIVE_INVOICE())
                Me.iNVOICEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set(ByVal value As REQUEST_RETURNType)
                Me.rEQUEST_RETURNField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set(ByVal value As REQUEST_ERRORType)
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Status request made of one REQUEST_HEADER plus any number of UUID strings. For example, UUID
    ''' = {"a", "b"} serializes as two sibling UUID elements after the header, in array order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class GetEArchiveInvoiceStatusRequest

        Private rEQUEST_HEADERField As REQUEST_HEADERType

        Private uUIDField() As String

        ''' <summary>
        ''' REQUEST_HEADER is declared before UUID, so it is written first. Its contents are
        ''' whatever the assigned REQUEST_HEADERType object holds, because this class builds none of
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set(ByVal value As REQUEST_HEADERType)
                Me.rEQUEST_HEADERField = value
            End Set
        End Property

        ''' <summary>
        ''' The singular element name "UUID" on a String array means each string becomes its own
        ''' UUID element. An empty or Nothing array sends the header alone.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UUID", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UUID() As String()
            Get
                Return Me.uUIDField
            End Get
            Set(ByVal value As String())
                Me.uUIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps a single INVOICEHEADER in a HEADER element. ArchiveGetInvoiceInfoResponse carries an
    ''' array of these, so a caller reaches a header field through response.INVOICE(i).HEADER.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class INVOICE

        ''' <summary>
        ''' Stays Nothing when the HEADER element is missing, so check it before reading header
        ''' fields.
        ''' </summary>
        Private hEADERField As INVOICEHEADER

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property HEADER() As INVOICEHEADER
            Get
                Return Me.hEADERField
            End Get
            Set(ByVal value As INVOICEHEADER)
                Me.hEADERField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Header shape nested in INVOICE for the invoice-info listing. Compared with
    ''' EARCHIVE_INVOICEHEADER, it has PROFILE_ID instead of PROFILE and ISSUE_DATE and CDATE
    ''' instead of INVOICE_DATE. It adds SUB_STATUS, SENDER and RECEIVER, and drops the email,
    ''' report and web-key fields. The two header classes are therefore not interchangeable, and
    ''' values must be copied member by member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class INVOICEHEADER

        Private iNVOICE_IDField As String

        Private uUIDField As String

        Private pROFILE_IDField As String

        Private sTATUSField As String

        ''' <summary>
        ''' SUB_STATUS is stored next to STATUS with no check or link between them. Either can be
        ''' Nothing while the other is set.
        ''' </summary>
        Private sUB_STATUSField As String

        Private iSSUE_DATEField As String

        ''' <summary>
        ''' ISSUE_DATE and CDATE are separate date strings. No comparison or conversion is done, so
        ''' their text format is whatever the XML carries.
        ''' </summary>
        Private cDATEField As String

        Private sENDERField As String

        Private rECEIVERField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_ID() As String
            Get
                Return Me.iNVOICE_IDField
            End Get
            Set(ByVal value As String)
                Me.iNVOICE_IDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set(ByVal value As String)
                Me.uUIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PROFILE_ID() As String
            Get
                Return Me.pROFILE_IDField
            End Get
            Set(ByVal value As String)
                Me.pROFILE_IDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS() As String
            Get
                Return Me.sTATUSField
            End Get
            Set(ByVal value As String)
                Me.sTATUSField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property SUB_STATUS() As String
            Get
                Return Me.sUB_STATUSField
            End Get
            Set(ByVal value As String)
                Me.sUB_STATUSField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ISSUE_DATE() As String
            Get
                Return Me.iSSUE_DATEField
            End Get
            Set(ByVal value As String)
                Me.iSSUE_DATEField = value
            End Set
        End Property

        ''' <summary>
        ''' The name is bracketed because CDate is a Visual Basic conversion keyword. The brackets
        ''' make it an ordinary identifier, and the serializer still uses CDATE as the element name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [CDATE]() As String
            Get
                Return Me.cDATEField
            End Get
            Set(ByVal value As String)
                Me.cDATEField = value
            End Set
        End Property

        ''' <summary>
        ''' SENDER and RECEIVER are plain strings, with no structure imposed here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property SENDER() As String
            Get
                Return Me.sENDERField
            End Get
            Set(ByVal value As String)
                Me.sENDERField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RECEIVER() As String
            Get
                Return Me.rECEIVERField
            End Get
            Set(ByVal value As String)
                Me.rECEIVERField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Paged listing result. The three paging integers each pair with a Specified flag, the INVOICE
    ''' array holds one INVOICE per listed item, and REQUEST_RETURN and ERROR_TYPE report the
    ''' outcome of the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveGetInvoiceInfoResponse

        ''' <summary>
        ''' PAGE_SIZE, PAGE_NUMBER and TOTAL_INVOICE_COUNT all read as 0 when their elements are
        ''' missing. Only their Specified flags show whether a 0 was actually sent.
        ''' </summary>
        Private pAGE_SIZEField As Integer

        Private pAGE_SIZEFieldSpecified As Boolean

        Private pAGE_NUMBERField As Integer

        Private pAGE_NUMBERFieldSpecified As Boolean

        Private tOTAL_INVOICE_COUNTField As Integer

        Private tOTAL_INVOICE_COUNTFieldSpecified As Boolean

        Private iNVOICEField() As INVOICE

        Private rEQUEST_RETURNField As REQUEST_RETURNType

        Private eRROR_TYPEField As REQUEST_ERRORType

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAGE_SIZE() As Integer
            Get
                Return Me.pAGE_SIZEField
            End Get
            Set(ByVal value As Integer)
                Me.pAGE_SIZEField = value
            End Set
        End Property

        ''' <summary>
        ''' Set during deserialization when PAGE_SIZE appears. If a response carries no PAGE_SIZE,
        ''' this stays False and PAGE_SIZE stays 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PAGE_SIZESpecified() As Boolean
            Get
                Return Me.pAGE_SIZEFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.pAGE_SIZEFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAGE_NUMBER() As Integer
            Get
                Return Me.pAGE_NUMBERField
            End Get
            Set(ByVal value As Integer)
                Me.pAGE_NUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' Same rule for PAGE_NUMBER: False plus 0 means the element never arrived, and True plus 0
        ''' means the service sent a zero.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PAGE_NUMBERSpecified() As Boolean
            Get
                Return Me.pAGE_NUMBERFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.pAGE_NUMBERFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' TOTAL_INVOICE_COUNT is independent of INVOICE.Length, and nothing here compares them. A
        ''' page with 20 INVOICE items and a TOTAL_INVOICE_COUNT of 45 comes through with both
        ''' values unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property TOTAL_INVOICE_COUNT() As Integer
            Get
                Return Me.tOTAL_INVOICE_COUNTField
            End Get
            Set(ByVal value As Integer)
                Me.tOTAL_INVOICE_COUNTField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TOTAL_INVOICE_COUNTSpecified() As Boolean
            Get
                Return Me.tOTAL_INVOICE_COUNTFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.tOTAL_INVOICE_COUNTFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Each repeated INVOICE element becomes one INVOICE object, in document order. A response
        ''' with no INVOICE elements gives no items, so guard against Nothing before indexing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As INVOICE()
            Get
                Return Me.iNVOICEField
            End Get
            Set(ByVal value As INVOICE())
                Me.iNVOICEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set(ByVal value As REQUEST_RETURNType)
                Me.rEQUEST_RETURNField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set(ByVal value As REQUEST_ERRORType)
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request for the paged invoice listing. PAGE_SIZE and PAGE_NUMBER have no Specified flags, so
    ''' they are always serialized. A request that never sets them still sends both elements with
    ''' the value 0, so assign both before sending.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveGetInvoiceInfoRequest

        Private rEQUEST_HEADERField As REQUEST_HEADERType

        Private pAGE_SIZEField As Integer

        Private pAGE_NUMBERField As Integer

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set(ByVal value As REQUEST_HEADERType)
                Me.rEQUEST_HEADERField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAGE_SIZE() As Integer
            Get
                Return Me.pAGE_SIZEField
            End Get
            Set(ByVal value As Integer)
                Me.pAGE_SIZEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAGE_NUMBER() As Integer
            Get
                Return Me.pAGE_NUMBERField
            End Get
            Set(ByVal value As Integer)
                Me.pAGE_NUMBERField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response to a copy request. It carries only REQUEST_RETURN and ERROR_TYPE, so the outcome is
    ''' known only by inspecting these two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveInvoiceCopyResponse

        Private rEQUEST_RETURNField As REQUEST_RETURNType

        Private eRROR_TYPEField As REQUEST_ERRORType

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set(ByVal value As REQUEST_RETURNType)
                Me.rEQUEST_RETURNField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set(ByVal value As REQUEST_ERRORType)
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Copy request made of the header, one INVOICE_UUID element per array item, a PORTAL_DIRECTION
    ''' string, an optional EXTERNAL_ID and an ARCHIVE_NOTE string. Like the other request classes,
    ''' it accepts any values without validation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveInvoiceCopyRequest

        Private rEQUEST_HEADERField As REQUEST_HEADERType

        Private iNVOICE_UUIDField() As String

        Private pORTAL_DIRECTIONField As String

        ''' <summary>
        ''' Integer with a companion flag: EXTERNAL_ID is written only when
        ''' eXTERNAL_IDFieldSpecified is True, so setting the number alone does not send it.
        ''' </summary>
        Private eXTERNAL_IDField As Integer

        Private eXTERNAL_IDFieldSpecified As Boolean

        Private aRCHIVE_NOTEField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set(ByVal value As REQUEST_HEADERType)
                Me.rEQUEST_HEADERField = value
            End Set
        End Property

        ''' <summary>
        ''' With INVOICE_UUID = {"x", "y", "z"}, three INVOICE_UUID elements are written in that
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INVOICE_UUID", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_UUID() As String()
            Get
                Return Me.iNVOICE_UUIDField
            End Get
            Set(ByVal value As String())
                Me.iNVOICE_UUIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PORTAL_DIRECTION() As String
            Get
                Return Me.pORTAL_DIRECTIONField
            End Get
            Set(ByVal value As String)
                Me.pORTAL_DIRECTIONField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EXTERNAL_ID() As Integer
            Get
                Return Me.eXTERNAL_IDField
            End Get
            Set(ByVal value As Integer)
                Me.eXTERNAL_IDField = value
            End Set
        End Property

        ''' <summary>
        ''' Set this to True together with EXTERNAL_ID. For example, EXTERNAL_ID = 7 with this flag
        ''' left False sends no EXTERNAL_ID element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EXTERNAL_IDSpecified() As Boolean
            Get
                Return Me.eXTERNAL_IDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.eXTERNAL_IDFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ARCHIVE_NOTE() As String
            Get
                Return Me.aRCHIVE_NOTEField
            End Get
            Set(ByVal value As String)
                Me.aRCHIVE_NOTEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response to a read request. The INVOICE payload is an array of base64Binary items,
    ''' accompanied by REQUEST_RETURN and ERROR_TYPE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveInvoiceReadResponse

        Private iNVOICEField() As base64Binary

        Private rEQUEST_RETURNField As REQUEST_RETURNType

        Private eRROR_TYPEField As REQUEST_ERRORType

        ''' <summary>
        ''' Each INVOICE element in the response becomes one base64Binary item, in order. Their
        ''' contents are handled by that type, not by this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As base64Binary()
            Get
                Return Me.iNVOICEField
            End Get
            Set(ByVal value As base64Binary())
                Me.iNVOICEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set(ByVal value As REQUEST_RETURNType)
                Me.rEQUEST_RETURNField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set(ByVal value As REQUEST_ERRORType)
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Read request for a single invoice. INVOICEID is one string, unlike the UUID array of the
    ''' copy request. EXTERNAL_ID is optional through its Specified flag, and PROFILE is free text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveInvoiceReadRequest

        Private rEQUEST_HEADERField As REQUEST_HEADERType

        Private iNVOICEIDField As String

        Private pORTAL_DIRECTIONField As String

        Private eXTERNAL_IDField As Integer

        Private eXTERNAL_IDFieldSpecified As Boolean

        Private pROFILEField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set(ByVal value As REQUEST_HEADERType)
                Me.rEQUEST_HEADERField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name is INVOICEID, with no underscore, unlike INVOICE_ID in the header
        ''' classes. Element names follow the property names exactly, so renaming this property
        ''' changes the element the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICEID() As String
            Get
                Return Me.iNVOICEIDField
            End Get
            Set(ByVal value As String)
                Me.iNVOICEIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PORTAL_DIRECTION() As String
            Get
                Return Me.pORTAL_DIRECTIONField
            End Get
            Set(ByVal value As String)
                Me.pORTAL_DIRECTIONField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property EXTERNAL_ID() As Integer
            Get
                Return Me.eXTERNAL_IDField
            End Get
            Set(ByVal value As Integer)
                Me.eXTERNAL_IDField = value
            End Set
        End Property

        ''' <summary>
        ''' Same pairing as in the copy request: False keeps EXTERNAL_ID off the wire even when it
        ''' is non-zero.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EXTERNAL_IDSpecified() As Boolean
            Get
                Return Me.eXTERNAL_IDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.eXTERNAL_IDFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PROFILE() As String
            Get
                Return Me.pROFILEField
            End Get
            Set(ByVal value As String)
                Me.pROFILEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response to a write request. Like the copy response, it carries only REQUEST_RETURN and
    ''' ERROR_TYPE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveInvoiceWriteResponse

        Private rEQUEST_RETURNField As REQUEST_RETURNType

        Private eRROR_TYPEField As REQUEST_ERRORType

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set(ByVal value As REQUEST_RETURNType)
                Me.rEQUEST_RETURNField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set(ByVal value As REQUEST_ERRORType)
                Me.eRROR_TYPEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps a REQUEST_ERRORType under a RequestFaultResponse element. OIBOperation has the same
    ''' member and element name, so a value moves between the two by assigning RequestFaultResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class RequestFaultType

        Private requestFaultResponseField As REQUEST_ERRORType

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RequestFaultResponse() As REQUEST_ERRORType
            Get
                Return Me.requestFaultResponseField
            End Get
            Set(ByVal value As REQUEST_ERRORType)
                Me.requestFaultResponseField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shaped exactly like RequestFaultType but declared as a separate type, so the serializer
    ''' treats the two as distinct even though their XML content is the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class OIBOperation

        Private requestFaultResponseField As REQUEST_ERRORType

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RequestFaultResponse() As REQUEST_ERRORType
            Get
                Return Me.requestFaultResponseField
            End Get
            Set(ByVal value As REQUEST_ERRORType)
                Me.requestFaultResponseField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Content block for an archive write. ElementType is free text, and ElementCount is stored
    ''' separately from ElementList. ElementType is not checked against the list either.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")>  _
    Public Class ArchiveInvoiceWriteContentElements

        Private elementTypeField As String

        Private elementCountField As Integer

        Private elementListField() As base64Binary

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ElementType() As String
            Get
                Return Me.elementTypeField
            End Get
            Set(ByVal value As String)
                Me.elementTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' ElementCount is never derived from ElementList. If three items are assigned with
        ''' ElementCount left at 0, the element is written with 0, so keep the two in step by hand.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ElementCount() As Integer
            Get
                Return Me.elementCountField
            End Get
            Set(ByVal value As Integer)
                Me.elementCountField = value
            End Set
        End Property

        ''' <summary>
        ''' Each item is written as its own ElementList element, so the repeated element name
        ''' matches the property name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ElementList", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ElementList() As base64Binary()
            Get
                Return Me.elementListField
            End Get
            Set(ByVal value As base64Binary())
                Me.elementListField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for an asynchronous archive write. The Friend constructor means only
    ''' code in the same assembly creates them, passing the raw results array with any error,
    ''' cancellation flag and caller state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WriteToArchiveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw results of the completed call. Slot 0 is expected to hold the typed response, and
        ''' the array is stored as given.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' RaiseExceptionIfNecessary throws an InvalidOperationException when the call was
        ''' cancelled, or a TargetInvocationException wrapping Error when the call failed. Only
        ''' after both checks pass is results(0) cast. If slot 0 holds another type, CType throws an
        ''' InvalidCastException, and if it holds Nothing, Result is Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As ArchiveInvoiceWriteResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ArchiveInvoiceWriteResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for an asynchronous archive read. Result yields an
    ''' ArchiveInvoiceReadResponse through the same checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReadFromArchiveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading Result on a failed or cancelled call throws instead of returning, so check Error
        ''' and Cancelled first when an exception is unwanted.
        ''' </summary>
        Public ReadOnly Property Result() As ArchiveInvoiceReadResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ArchiveInvoiceReadResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for an asynchronous copy. Result exposes the copy response, which holds
    ''' only the return and error parts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CopyToArchiveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Every Result access repeats the error and cancellation check, and then the cast of
        ''' results(0) to ArchiveInvoiceCopyResponse.
        ''' </summary>
        Public ReadOnly Property Result() As ArchiveInvoiceCopyResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ArchiveInvoiceCopyResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments whose Result is an ArchiveGenericDocumentResponse. Their construction
    ''' and error handling match the other completion classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ArchiveGenericDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Casts slot 0 to ArchiveGenericDocumentResponse only after the base-class check. Any
        ''' other runtime type in that slot fails the cast.
        ''' </summary>
        Public ReadOnly Property Result() As ArchiveGenericDocumentResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ArchiveGenericDocumentResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments whose Result is a GenericReadResponse. The results array is kept
    ''' exactly as the constructor received it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GenericReadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Throws through RaiseExceptionIfNecessary on error or cancellation, and otherwise returns
        ''' results(0) as a GenericReadResponse.
        ''' </summary>
        Public ReadOnly Property Result() As GenericReadResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GenericReadResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the extended archive write. Result is an
    ''' ArchiveInvoiceExtendedResponse rather than the plain write response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WriteToArchiveExtendedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same order of steps as the other Result getters: the base-class check first, then the
        ''' cast of the first results slot.
        ''' </summary>
        Public ReadOnly Property Result() As ArchiveInvoiceExtendedResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ArchiveInvoiceExtendedResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the asynchronous paged listing. Result carries the invoices of one
    ''' page together with the paging values and their Specified flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ArchiveGetInvoiceInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns results(0) as an ArchiveGetInvoiceInfoResponse after confirming the call neither
        ''' failed nor was cancelled. Paging values in it still need their Specified flags checked.
        ''' </summary>
        Public ReadOnly Property Result() As ArchiveGetInvoiceInfoResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ArchiveGetInvoiceInfoResponse)
            End Get
        End Property
    End Class

End Namespace
