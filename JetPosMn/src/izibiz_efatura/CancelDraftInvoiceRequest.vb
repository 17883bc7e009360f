' Holds the identifier of one draft invoice to cancel. XmlSerializer writes it as an unqualified
' UUID child element after the members this class inherits from REQUEST.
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
Public Class CancelDraftInvoiceRequest
    Inherits REQUEST
    
    ''' <summary>
    ''' While this is Nothing, XmlSerializer writes no UUID element at all. The xs:token data type
    ''' only labels the value; the string is stored as given.
    ''' </summary>
    Private uUIDField As String
    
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
