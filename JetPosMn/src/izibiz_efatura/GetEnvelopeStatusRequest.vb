' Asks for the status of one or more envelopes. The request holds an array of
' GetEnvelopeStatusRequestENVELOPE, and each entry carries only an INSTANCEIDENTIFIER attribute.
' Because ENVELOPE is an XmlElement array, XmlSerializer writes one ENVELOPE element per entry
' directly under the request, with no wrapping list element.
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
Public Class GetEnvelopeStatusRequest
    Inherits REQUEST
    
    ''' <summary>
    ''' If the array is Nothing, no ENVELOPE elements are written. The order of the array becomes
    ''' the order of the ENVELOPE elements.
    ''' </summary>
    Private eNVELOPEField() As GetEnvelopeStatusRequestENVELOPE
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ENVELOPE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ENVELOPE() As GetEnvelopeStatusRequestENVELOPE()
        Get
            Return Me.eNVELOPEField
        End Get
        Set
            Me.eNVELOPEField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetEnvelopeStatusRequestENVELOPE
    
    ''' <summary>
    ''' This is written as an attribute on ENVELOPE, not as a child element. While it is Nothing the
    ''' attribute is left off, which yields an empty ENVELOPE element.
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
