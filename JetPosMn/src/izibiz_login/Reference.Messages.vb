' Defines the XML message classes that XmlSerializer reads and writes for a web-service exchange:
' requests for logout, user checks, user lists and authorization queries, their responses, and the
' shared return and error records the responses embed. Most responses keep a REQUEST_ERRORType as
' ERROR_TYPE beside their payload, so a caller has to look at both. Optional value-type elements
' are written only when their paired ...Specified flag is True, and members with a DefaultValue
' are left out while they still hold it. The ...CompletedEventArgs classes hand over the outcome
' of asynchronous calls: they keep the raw results array and expose its first element cast to the
' response type, rethrowing any stored failure first. Option Strict Off permits implicit narrowing
' conversions and late binding throughout.
Option Strict Off
Option Explicit On

Imports System

Namespace izibiz_login
    
    ''' <summary>
    ''' Each data class below carries the same attribute set: Serializable lets runtime
    ''' serialization copy its private fields, DebuggerStepThrough makes the debugger step over the
    ''' trivial accessors, and XmlType puts the type in the XML namespace named there. Form
    ''' Unqualified on most members writes their child elements without that namespace, so renaming
    ''' or requalifying a member changes the wire format.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class CHANGE_INFOType
        
        ''' <summary>
        ''' CDATE, CPOSITION_ID and CUSER_ID have no Specified companion, so XmlSerializer always
        ''' writes them; an instance left unset sends Date's default (year 1) and zero IDs rather
        ''' than omitting the elements.
        ''' </summary>
        Private cDATEField As Date
        
        Private cPOSITION_IDField As Long
        
        Private cUSER_IDField As Long
        
        ''' <summary>
        ''' The U-prefixed values are optional: a Date or Long cannot be Nothing, so each pairs with
        ''' a ...Specified flag, which is the only way this class expresses an absent element.
        ''' </summary>
        Private uDATEField As Date
        
        ''' <summary>
        ''' The caller must set this True for UDATE to be written; on reading, XmlSerializer sets it
        ''' True only when the element was present, so check it before trusting UDATE.
        ''' </summary>
        Private uDATEFieldSpecified As Boolean
        
        Private uPOSITION_IDField As Long
        
        Private uPOSITION_IDFieldSpecified As Boolean
        
        Private uUSER_IDField As Long
        
        Private uUSER_IDFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property [CDATE]() As Date
            Get
                ' The property name is bracketed because CDate is a Visual Basic conversion
                ' keyword; DataType date makes XmlSerializer write only the calendar date, so a
                ' value holding 14:30 on some day goes out as that day alone and comes back at
                ' midnight.
                Return Me.cDATEField
            End Get
            Set
                Me.cDATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CPOSITION_ID() As Long
            Get
                Return Me.cPOSITION_IDField
            End Get
            Set
                Me.cPOSITION_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CUSER_ID() As Long
            Get
                Return Me.cUSER_IDField
            End Get
            Set
                Me.cUSER_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property UDATE() As Date
            Get
                ' Same date-only mapping as CDATE, but written only when UDATESpecified is True;
                ' setting UDATE alone does not raise the flag, so the element would be left out
                ' without any error.
                Return Me.uDATEField
            End Get
            Set
                Me.uDATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UDATESpecified() As Boolean
            Get
                Return Me.uDATEFieldSpecified
            End Get
            Set
                ' XmlIgnore keeps the flag itself out of the XML; it only steers whether UDATE is
                ' emitted.
                Me.uDATEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UPOSITION_ID() As Long
            Get
                ' Emitted only when UPOSITION_IDSpecified is True; after reading, a zero here with
                ' the flag False means the element was absent, not a real zero.
                Return Me.uPOSITION_IDField
            End Get
            Set
                Me.uPOSITION_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UPOSITION_IDSpecified() As Boolean
            Get
                Return Me.uPOSITION_IDFieldSpecified
            End Get
            Set
                Me.uPOSITION_IDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UUSER_ID() As Long
            Get
                ' Follows the same rule as UPOSITION_ID: its value is meaningful only while
                ' UUSER_IDSpecified is True.
                Return Me.uUSER_IDField
            End Get
            Set
                Me.uUSER_IDField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class ATTRIBUTESTYPE
        
        ''' <summary>
        ''' XmlAttribute makes NAME an attribute of the enclosing element rather than a child
        ''' element, and a Nothing value omits the attribute entirely.
        ''' </summary>
        Private nAMEField As String
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_INFOType
        
        ''' <summary>
        ''' Bundles a header, a return record and an error record; each is a reference that is
        ''' omitted from the XML when Nothing, so any combination of the three may arrive and each
        ''' needs its own Nothing check.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        ''' <summary>
        ''' When present, carries the transaction identifiers and return code defined by
        ''' REQUEST_RETURNType.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        ''' <summary>
        ''' When present, carries the error details defined by REQUEST_ERRORType.
        ''' </summary>
        Private rEQUEST_ERRORField As REQUEST_ERRORType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
        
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_RETURNType
        
        ''' <summary>
        ''' INTL_TXN_ID is a Long with no Specified flag, so it is always written, zero included.
        ''' </summary>
        Private iNTL_TXN_IDField As Long
        
        ''' <summary>
        ''' CLIENT_TXN_ID maps to xs:token and, being a string, is dropped from the XML when
        ''' Nothing.
        ''' </summary>
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' RETURN_CODE is likewise always written; an instance never assigned sends code 0.
        ''' </summary>
        Private rETURN_CODEField As Integer
        
        ''' <summary>
        ''' XmlElement on an array makes each string a repeated WARNINGS element directly under the
        ''' parent with no wrapper element; a Nothing or empty array writes none.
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
        ''' Carries the same pair of transaction identifiers as REQUEST_RETURNType, plus an error
        ''' code, two descriptions and a stack trace; the two Long and Integer identifiers and
        ''' ERROR_CODE are always written, so an unset instance reports zeros.
        ''' </summary>
        Private iNTL_TXN_IDField As Long
        
        Private cLIENT_TXN_IDField As String
        
        Private eRROR_CODEField As Integer
        
        ''' <summary>
        ''' The short and long descriptions and the stack trace have no DataType, so they map to
        ''' plain xs:string and each is omitted when Nothing.
        ''' </summary>
        Private eRROR_SHORT_DESField As String
        
        Private eRROR_LONG_DESField As String
        
        Private sTACKTRACEField As String
        
        ''' <summary>
        ''' ERROR_ELEMENT_INDEX is optional and travels only with ERROR_ELEMENT_INDEXSpecified True;
        ''' read the flag first, because an absent element and index zero both leave this field at
        ''' 0.
        ''' </summary>
        Private eRROR_ELEMENT_INDEXField As Integer
        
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
                ' XmlIgnore keeps this flag out of the XML; XmlSerializer links it to
                ' ERROR_ELEMENT_INDEX purely through the ...Specified naming pattern, so both
                ' names must change together.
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
    Public Class PARTINFO
        
        ''' <summary>
        ''' VKN and IDENTIFIER are both written as normalizedString attributes on a single element,
        ''' not as children; either attribute is omitted when Nothing.
        ''' </summary>
        Private vKNField As String
        
        Private iDENTIFIERField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property VKN() As String
            Get
                Return Me.vKNField
            End Get
            Set
                Me.vKNField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class LOV_VALUEType
        
        ''' <summary>
        ''' LOV_ID has no Specified companion, so it is always written, zero included.
        ''' </summary>
        Private lOV_IDField As Long
        
        ''' <summary>
        ''' This initializer and the DefaultValue on LOV_CODE must hold the same literal:
        ''' XmlSerializer skips the element while the value equals the DefaultValue, and a reader
        ''' that finds no element keeps this initial value, so the two round-trip. Changing one
        ''' without the other makes an omitted element come back as a different code.
        ''' </summary>
        Private lOV_CODEField As String = "'N'"
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property LOV_ID() As Long
            Get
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
                ' Assigning Nothing differs from the default, so XmlSerializer omits the element
                ' as it does for any Nothing string, and a reader then restores the initializer
                ' value rather than Nothing.
                Return Me.lOV_CODEField
            End Get
            Set
                Me.lOV_CODEField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GIBUSER
        
        ''' <summary>
        ''' Every member here is a plain string, including REGISTER_TIME and ALIAS_CREATION_TIME, so
        ''' those times are carried exactly as text and any parsing into dates falls to the caller.
        ''' </summary>
        Private iDENTIFIERField As String
        
        Private aLIASField As String
        
        Private tITLEField As String
        
        Private tYPEField As String
        
        Private rEGISTER_TIMEField As String
        
        Private uNITField As String
        
        Private aLIAS_CREATION_TIMEField As String
        
        Private aCCOUNT_TYPEField As String
        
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
                ' ALIAS and TYPE are bracketed because Alias and Type are Visual Basic keywords;
                ' the XML element names stay ALIAS and TYPE.
                Return Me.aLIASField
            End Get
            Set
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
        Public Property [TYPE]() As String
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
                ' UNIT is the only member of this class typed as token; the others map to plain
                ' xs:string.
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ACCOUNT_TYPE() As String
            Get
                Return Me.aCCOUNT_TYPEField
            End Get
            Set
                Me.aCCOUNT_TYPEField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class CheckUserResponse
        
        ''' <summary>
        ''' ERROR_TYPE and USER are independent members, so a response may carry an error, users, or
        ''' both, and each must be checked for Nothing.
        ''' </summary>
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' USER is an unwrapped array: each GIBUSER appears as its own repeated USER element
        ''' directly under the response, and none are written when the array is Nothing or empty.
        ''' </summary>
        Private uSERField() As GIBUSER
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("USER", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property USER() As GIBUSER()
            Get
                Return Me.uSERField
            End Get
            Set
                Me.uSERField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetUserAuthorizationResponse
        
        ''' <summary>
        ''' AUTHORIZED pairs with AUTHORIZEDSpecified through the ...Specified naming pattern; while
        ''' the flag is False the element is not written, and after reading a False flag means the
        ''' element was absent.
        ''' </summary>
        Private aUTHORIZEDField As AUTHORIZED
        
        Private aUTHORIZEDFieldSpecified As Boolean
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
        ''' <summary>
        ''' PRODUCT_LIST is wrapped: XmlArray writes one PRODUCT_LIST element whose children are the
        ''' entries, and IsNullable False means a Nothing entry gets no xsi:nil placeholder.
        ''' </summary>
        Private pRODUCT_LISTField() As PRODUCT
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property AUTHORIZED() As AUTHORIZED
            Get
                Return Me.aUTHORIZEDField
            End Get
            Set
                Me.aUTHORIZEDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AUTHORIZEDSpecified() As Boolean
            Get
                Return Me.aUTHORIZEDFieldSpecified
            End Get
            Set
                Me.aUTHORIZEDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_TYPE() As REQUEST_ERRORType
            Get
                Return Me.eRROR_TYPEField
            End Get
            Set
                Me.eRROR_TYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property PRODUCT_LIST() As PRODUCT()
            Get
                Return Me.pRODUCT_LISTField
            End Get
            Set
                Me.pRODUCT_LISTField = value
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
        ''' contentType is written as a namespace-qualified attribute (Form Qualified) in this
        ''' type's own namespace, unlike most members in these classes, and is left out when
        ''' Nothing.
        ''' </summary>
        Private contentTypeField As String
        
        ''' <summary>
        ''' Value is the element's text content: XmlText with DataType base64Binary encodes the
        ''' bytes as Base64 on write and decodes them on read, so the three bytes 1, 2, 3 become the
        ''' text AQID.
        ''' </summary>
        Private valueField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property contentType() As String
            Get
                Return Me.contentTypeField
            End Get
            Set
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
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetGibUserListResponse
        
        ''' <summary>
        ''' Item is a choice between two elements: on write, XmlSerializer picks CONTENT when Item
        ''' holds a base64Binary and ERROR_TYPE when it holds a REQUEST_ERRORType, and on read the
        ''' element found decides which of the two types Item receives.
        ''' </summary>
        Private itemField As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CONTENT", GetType(base64Binary), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlElementAttribute("ERROR_TYPE", GetType(REQUEST_ERRORType), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Item() As Object
            Get
                ' Callers must test the runtime type with TypeOf ... Is before casting; an object
                ' of any other type assigned here matches neither element and makes XmlSerializer
                ' throw during serialization.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LogoutResponse
        
        ''' <summary>
        ''' Holds a return record and an error record side by side; either is omitted from the XML
        ''' when Nothing, so both need a Nothing check after reading.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LoginResponse
        
        ''' <summary>
        ''' SESSION_ID maps to xs:token and, like ERROR_TYPE, is omitted when Nothing, so a caller
        ''' reading the response has to check both members.
        ''' </summary>
        Private sESSION_IDField As String
        
        Private eRROR_TYPEField As REQUEST_ERRORType
        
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
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class CheckUserRequest
        Inherits REQUEST
        
        ''' <summary>
        ''' The class inherits REQUEST, so XmlSerializer writes the base class's members before USER
        ''' and DOCUMENT_TYPE inside the same element.
        ''' </summary>
        Private uSERField As GIBUSER
        
        ''' <summary>
        ''' DOCUMENT_TYPE maps to xs:normalizedString and is omitted when Nothing.
        ''' </summary>
        Private dOCUMENT_TYPEField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property USER() As GIBUSER
            Get
                Return Me.uSERField
            End Get
            Set
                Me.uSERField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetUserAuthorizationRequest
        Inherits REQUEST
        
        ''' <summary>
        ''' Adds one PRODUCT and a PRODUCT_DETAIL_FLAG after the inherited REQUEST members, which
        ''' XmlSerializer writes first.
        ''' </summary>
        Private pRODUCTField As PRODUCT
        
        Private pRODUCT_DETAIL_FLAGField As PRODUCT_DETAIL_FLAG
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PRODUCT() As PRODUCT
            Get
                Return Me.pRODUCTField
            End Get
            Set
                Me.pRODUCTField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PRODUCT_DETAIL_FLAG() As PRODUCT_DETAIL_FLAG
            Get
                Return Me.pRODUCT_DETAIL_FLAGField
            End Get
            Set
                Me.pRODUCT_DETAIL_FLAGField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetGibUserListRequest
        Inherits REQUEST
        
        ''' <summary>
        ''' TYPE starts at GetGibUserListRequestTYPE.XML and its DefaultValue names the same member,
        ''' so the TYPE element is written only when another member is chosen, and a reader that
        ''' finds no TYPE element keeps XML.
        ''' </summary>
        Private tYPEField As GetGibUserListRequestTYPE = GetGibUserListRequestTYPE.XML
        
        Private dOCUMENT_TYPEField As String
        
        ''' <summary>
        ''' REGISTER_TIME_START has no DataType, so it maps to xs:dateTime and keeps the time of
        ''' day, unlike the date-only fields of CHANGE_INFOType.
        ''' </summary>
        Private rEGISTER_TIME_STARTField As Date
        
        ''' <summary>
        ''' REGISTER_TIME_START is sent only while this flag is True; leaving it False omits the
        ''' element whatever date is stored.
        ''' </summary>
        Private rEGISTER_TIME_STARTFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute(GetGibUserListRequestTYPE.XML)>  _
        Public Property [TYPE]() As GetGibUserListRequestTYPE
            Get
                Return Me.tYPEField
            End Get
            Set
                Me.tYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
        Public Property DOCUMENT_TYPE() As String
            Get
                Return Me.dOCUMENT_TYPEField
            End Get
            Set
                Me.dOCUMENT_TYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REGISTER_TIME_START() As Date
            Get
                Return Me.rEGISTER_TIME_STARTField
            End Get
            Set
                Me.rEGISTER_TIME_STARTField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LogoutRequest
        Inherits REQUEST
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw outputs of the asynchronous call; Result reads only slot 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these; the base constructor stores the
        ''' exception, cancellation flag and user state that RaiseExceptionIfNecessary later checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps a reference to the same array the caller passed in.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LoginResponse
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when it was cancelled, so a
                ' failed or cancelled call yields no Result.
                Me.RaiseExceptionIfNecessary
                ' CType expects slot 0 to hold a LoginResponse; any other object raises
                ' InvalidCastException, and an empty array raises IndexOutOfRangeException.
                Return CType(Me.results(0),LoginResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogoutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as LoginCompletedEventArgs, with slot 0 expected to hold a LogoutResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LogoutResponse
            Get
                ' Checking for failure or cancellation has to come before the cast, otherwise a
                ' failed call would surface as a cast or index error instead of its real
                ' exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LogoutResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetGibUserListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 of this array is expected to hold a GetGibUserListResponse, whose Item still has
        ''' to be type-tested.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetGibUserListResponse
            Get
                ' Rethrows a stored failure or reports cancellation before the response is
                ' touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetGibUserListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 of this array is expected to hold a CheckUserResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CheckUserResponse
            Get
                ' Guards Result the same way as the other completed-event classes: error first,
                ' then cancellation, then the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CheckUserResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUserAuthorizationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 of this array is expected to hold a GetUserAuthorizationResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetUserAuthorizationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast yields the response object itself; its AUTHORIZEDSpecified flag and
                ' ERROR_TYPE still have to be checked before AUTHORIZED is trusted.
                Return CType(Me.results(0),GetUserAuthorizationResponse)
            End Get
        End Property
    End Class
End Namespace
