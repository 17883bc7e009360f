' Uploads a batch of INVOICE objects together with a validation flag. XmlSerializer writes each
' array entry as its own INVOICE element directly under the request, with no wrapper, followed by
' VALIDATION_FLAG.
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
Public Class LoadInvoiceRequest
    Inherits REQUEST
    
    ''' <summary>
    ''' If this is Nothing, no INVOICE elements are written. The order of the array becomes the
    ''' order of the elements.
    ''' </summary>
    Private iNVOICEField() As INVOICE
    
    ''' <summary>
    ''' This starts at FLAG_VALUE.Y to match the DefaultValue, so XmlSerializer leaves
    ''' VALIDATION_FLAG out unless another FLAG_VALUE member is chosen. A missing element reads back
    ''' as Y.
    ''' </summary>
    Private vALIDATION_FLAGField As FLAG_VALUE = FLAG_VALUE.Y
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property INVOICE() As INVOICE()
        Get
            Return Me.iNVOICEField
        End Get
        Set
            Me.iNVOICEField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.ComponentModel.DefaultValueAttribute(FLAG_VALUE.Y)>  _
    Public Property VALIDATION_FLAG() As FLAG_VALUE
        Get
            Return Me.vALIDATION_FLAGField
        End Get
        Set
            Me.vALIDATION_FLAGField = value
        End Set
    End Property
    
End Class

End Namespace
