' Builds the query for fetching envelopes. GetEnvelopeRequest adds a search key and a header-only
' switch to the inherited REQUEST members. GetEnvelopeRequestENVELOPE_SEARCH_KEY gathers the
' optional filters, and its ELEMENT picks out one item by TYPE and UUID. A caller fills a search
' key, attaches it through ENVELOPE_SEARCH_KEY, and passes the request to XmlSerializer, which
' writes every property as an unqualified child element. String filters left Nothing, and
' value-type filters whose Specified flag is False, are left out, so only the filters a caller
' sets appear in the XML.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace izibiz_efatura

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetEnvelopeRequest
    Inherits REQUEST
    
    ''' <summary>
    ''' While this is Nothing, no ENVELOPE_SEARCH_KEY element is written, and the request carries
    ''' only the REQUEST members plus HEADER_ONLY if it was changed.
    ''' </summary>
    Private eNVELOPE_SEARCH_KEYField As GetEnvelopeRequestENVELOPE_SEARCH_KEY
    
    ''' <summary>
    ''' This starts at N to match the DefaultValue on HEADER_ONLY. XmlSerializer skips a member
    ''' equal to its DefaultValue, so the element appears only after a different string is stored.
    ''' The comparison is exact, so a lowercase n would be written.
    ''' </summary>
    Private hEADER_ONLYField As String = "N"
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ENVELOPE_SEARCH_KEY() As GetEnvelopeRequestENVELOPE_SEARCH_KEY
        Get
            Return Me.eNVELOPE_SEARCH_KEYField
        End Get
        Set
            Me.eNVELOPE_SEARCH_KEYField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token"),  _
     System.ComponentModel.DefaultValueAttribute("N")>  _
    Public Property HEADER_ONLY() As String
        Get
            ' When the XML has no HEADER_ONLY element, deserializing leaves the N from the field
            ' initializer in place.
            Return Me.hEADER_ONLYField
        End Get
        Set
            Me.hEADER_ONLYField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetEnvelopeRequestENVELOPE_SEARCH_KEY
    
    ''' <summary>
    ''' This Integer filter is written only while LIMITSpecified is True, which keeps a limit of 0
    ''' distinct from no limit.
    ''' </summary>
    Private lIMITField As Integer
    
    ''' <summary>
    ''' XmlSerializer sets this to True when it reads a LIMIT element; callers set it themselves
    ''' before serializing.
    ''' </summary>
    Private lIMITFieldSpecified As Boolean
    
    ''' <summary>
    ''' IDENTIFIER uses xs:normalizedString, while FROM, TO, DIRECTION, SENDER, RECEIVER and TYPE
    ''' use xs:token.
    ''' </summary>
    Private iDENTIFIERField As String
    
    Private fROMField As String
    
    Private toField As String
    
    ''' <summary>
    ''' START_DATE and END_DATE are written as xs:date, so any time of day is dropped and reads back
    ''' as midnight.
    ''' </summary>
    Private sTART_DATEField As Date
    
    ''' <summary>
    ''' While this is False, START_DATE is left out even if a date was assigned, so a range with
    ''' only an end bound is possible.
    ''' </summary>
    Private sTART_DATEFieldSpecified As Boolean
    
    Private eND_DATEField As Date
    
    ''' <summary>
    ''' This gates END_DATE the same way that START_DATESpecified gates START_DATE.
    ''' </summary>
    Private eND_DATEFieldSpecified As Boolean
    
    ''' <summary>
    ''' Because False is also the Boolean default, whether False is actually sent depends on
    ''' READ_INCLUDEDSpecified.
    ''' </summary>
    Private rEAD_INCLUDEDField As Boolean
    
    ''' <summary>
    ''' This must be True for READ_INCLUDED to be written in either state. XmlSerializer raises it
    ''' when it reads the element.
    ''' </summary>
    Private rEAD_INCLUDEDFieldSpecified As Boolean
    
    Private dIRECTIONField As String
    
    Private sENDERField As String
    
    Private rECEIVERField As String
    
    Private tYPEField As String
    
    ''' <summary>
    ''' While this is Nothing, no ELEMENT child is written inside ENVELOPE_SEARCH_KEY.
    ''' </summary>
    Private eLEMENTField As GetEnvelopeRequestENVELOPE_SEARCH_KEYELEMENT
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property LIMIT() As Integer
        Get
            Return Me.lIMITField
        End Get
        Set
            ' Assigning LIMIT does not touch LIMITSpecified; the two are set independently.
            Me.lIMITField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property LIMITSpecified() As Boolean
        Get
            Return Me.lIMITFieldSpecified
        End Get
        Set
            Me.lIMITFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property IDENTIFIER() As String
        Get
            Return Me.iDENTIFIERField
        End Get
        Set
            Me.iDENTIFIERField = value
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
            Me.toField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property START_DATE() As Date
        Get
            Return Me.sTART_DATEField
        End Get
        Set
            ' Assigning START_DATE leaves START_DATESpecified unchanged, so the flag must be
            ' raised as well.
            Me.sTART_DATEField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property START_DATESpecified() As Boolean
        Get
            Return Me.sTART_DATEFieldSpecified
        End Get
        Set
            Me.sTART_DATEFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property END_DATE() As Date
        Get
            Return Me.eND_DATEField
        End Get
        Set
            Me.eND_DATEField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property END_DATESpecified() As Boolean
        Get
            Return Me.eND_DATEFieldSpecified
        End Get
        Set
            Me.eND_DATEFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property READ_INCLUDED() As Boolean
        Get
            Return Me.rEAD_INCLUDEDField
        End Get
        Set
            ' Assigning True still writes nothing unless READ_INCLUDEDSpecified is also True.
            Me.rEAD_INCLUDEDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property READ_INCLUDEDSpecified() As Boolean
        Get
            Return Me.rEAD_INCLUDEDFieldSpecified
        End Get
        Set
            Me.rEAD_INCLUDEDFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
    Public Property DIRECTION() As String
        Get
            Return Me.dIRECTIONField
        End Get
        Set
            Me.dIRECTIONField = value
        End Set
    End Property
    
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
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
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
    Public Property ELEMENT() As GetEnvelopeRequestENVELOPE_SEARCH_KEYELEMENT
        Get
            Return Me.eLEMENTField
        End Get
        Set
            Me.eLEMENTField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetEnvelopeRequestENVELOPE_SEARCH_KEYELEMENT
    
    ''' <summary>
    ''' TYPE and UUID are both xs:token strings, and each is omitted while it is Nothing, so an
    ''' ELEMENT with neither set is written as an empty element.
    ''' </summary>
    Private tYPEField As String
    
    Private uUIDField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
    Public Property [TYPE]() As String
        Get
            Return Me.tYPEField
        End Get
        Set
            Me.tYPEField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
    Public Property UUID() As String
        Get
            Return Me.uUIDField
        End Get
        Set
            Me.uUIDField = value
        End Set
    End Property
End Class

End Namespace
