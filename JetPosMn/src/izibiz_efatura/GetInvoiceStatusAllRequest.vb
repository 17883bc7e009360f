' Asks for the status of several invoices at once by listing their UUIDs. XmlSerializer writes
' each UUID as its own unqualified element directly under the request.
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
    Public Class GetInvoiceStatusAllRequest
        Inherits REQUEST

        ''' <summary>
        ''' If this is Nothing or an empty array, no UUID element is written. The order of the array
        ''' becomes the order of the elements.
        ''' </summary>
        Private uUIDField() As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("UUID", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>
        Public Property UUID() As String()
            Get
                Return Me.uUIDField
            End Get
            Set
                Me.uUIDField = value
            End Set
        End Property
    End Class

End Namespace
