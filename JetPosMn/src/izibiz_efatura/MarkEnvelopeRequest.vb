' Marks a set of envelopes with a value. The request carries one MARK. The MARK lists ENVELOPE
' entries and holds the mark as an XML attribute named value. Each ENVELOPE names one envelope
' through an INSTANCEIDENTIFIER attribute. The value attribute is an enum and is written only
' while valueSpecified is True, and the ENVELOPE entries are written as repeated elements inside
' MARK with no wrapper.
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
Public Class MarkEnvelopeRequest
    Inherits REQUEST
    
    ''' <summary>
    ''' While this is Nothing, no MARK element is written, and the request carries only the REQUEST
    ''' members.
    ''' </summary>
    Private mARKField As MarkEnvelopeRequestMARK
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property MARK() As MarkEnvelopeRequestMARK
        Get
            Return Me.mARKField
        End Get
        Set
            Me.mARKField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class MarkEnvelopeRequestMARK
    
    ''' <summary>
    ''' If this is Nothing, MARK has no ENVELOPE children. Otherwise the order of the array gives
    ''' the order of the elements.
    ''' </summary>
    Private eNVELOPEField() As MarkEnvelopeRequestMARKENVELOPE
    
    ''' <summary>
    ''' Because this is an enum, its default member would be indistinguishable from an unset value
    ''' without valueSpecified.
    ''' </summary>
    Private valueField As MarkEnvelopeRequestMARKValue
    
    ''' <summary>
    ''' This must be True for the value attribute to be written. XmlSerializer raises it when it
    ''' reads the attribute.
    ''' </summary>
    Private valueFieldSpecified As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ENVELOPE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ENVELOPE() As MarkEnvelopeRequestMARKENVELOPE()
        Get
            Return Me.eNVELOPEField
        End Get
        Set
            Me.eNVELOPEField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property value() As MarkEnvelopeRequestMARKValue
        Get
            Return Me.valueField
        End Get
        Set
            ' Inside this Set block, the implicit parameter value shadows the property of the same
            ' name, so the assignment stores the incoming enum.
            Me.valueField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property valueSpecified() As Boolean
        Get
            Return Me.valueFieldSpecified
        End Get
        Set
            ' Here value is the Boolean passed to the valueSpecified setter, not the enum
            ' property.
            Me.valueFieldSpecified = value
        End Set
    End Property
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class MarkEnvelopeRequestMARKENVELOPE
    
    ''' <summary>
    ''' This is written as an attribute on the ENVELOPE element. While it is Nothing, the attribute
    ''' is omitted and the ENVELOPE element is empty.
    ''' </summary>
    Private iNSTANCEIDENTIFIERField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property INSTANCEIDENTIFIER() As String
        Get
            Return Me.iNSTANCEIDENTIFIERField
        End Get
        Set
            Me.iNSTANCEIDENTIFIERField = value
        End Set
    End Property
End Class

End Namespace
