' Asks for one invoice's status by embedding an INVOICE object as the unqualified INVOICE child of
' the request, after the inherited REQUEST members.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace izibiz_efatura


    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class GetInvoiceStatusRequest
        Inherits REQUEST

        ''' <summary>
        ''' While this is Nothing, the INVOICE element is omitted. What is written inside it follows
        ''' the INVOICE type's own XML mapping.
        ''' </summary>
        Private iNVOICEField As INVOICE

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property INVOICE() As INVOICE
            Get
                Return Me.iNVOICEField
            End Get
            Set
                Me.iNVOICEField = value
            End Set
        End Property
    End Class

End Namespace
