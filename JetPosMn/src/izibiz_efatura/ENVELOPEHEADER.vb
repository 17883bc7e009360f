' Holds the header fields of one envelope: sender and receiver, from and to, a date, status texts,
' a numeric status code and a type. The type is declared anonymous, so in the schema it appears
' only as the content of an element declared elsewhere. XmlSerializer maps each property to an
' unqualified child element. DATE and GIB_STATUS_CODE are value types, and each is paired with an
' XmlIgnore'd Specified flag that decides whether it is written and records whether it was read.
' String members are simply left out of the XML while they are Nothing.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace izibiz_efatura

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
Public Class ENVELOPEHEADER
    
    ''' <summary>
    ''' SENDER, RECEIVER, FROM and TO are typed xs:token. STATUS, STATUS_DESCRIPTION,
    ''' GIB_STATUS_DESCRIPTION and TYPE carry no data type and map to plain xs:string.
    ''' </summary>
    Private sENDERField As String
    
    Private rECEIVERField As String
    
    Private fROMField As String
    
    Private toField As String
    
    ''' <summary>
    ''' Serialized as xs:date, so only the day is written. A time of day stored here is dropped on
    ''' output and reads back as midnight.
    ''' </summary>
    Private dATEField As Date
    
    ''' <summary>
    ''' XmlSerializer finds this flag by its name, DATE plus Specified. When it is False, DATE is
    ''' not written. After reading, False means the XML had no DATE element and the field still
    ''' holds the Date default.
    ''' </summary>
    Private dATEFieldSpecified As Boolean
    
    Private sTATUSField As String
    
    Private sTATUS_DESCRIPTIONField As String
    
    ''' <summary>
    ''' An Integer defaults to 0, so a real code of 0 can only be told apart from an absent one
    ''' through GIB_STATUS_CODESpecified.
    ''' </summary>
    Private gIB_STATUS_CODEField As Integer
    
    ''' <summary>
    ''' This must be True for GIB_STATUS_CODE to be written. XmlSerializer sets it to True when it
    ''' reads a GIB_STATUS_CODE element.
    ''' </summary>
    Private gIB_STATUS_CODEFieldSpecified As Boolean
    
    Private gIB_STATUS_DESCRIPTIONField As String
    
    Private tYPEField As String
    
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
    Public Property [DATE]() As Date
        Get
            Return Me.dATEField
        End Get
        Set
            ' Assigning DATE does not raise DATESpecified, so both must be set before DATE reaches
            ' the XML.
            Me.dATEField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DATESpecified() As Boolean
        Get
            Return Me.dATEFieldSpecified
        End Get
        Set
            ' XmlIgnore keeps this flag itself out of the document.
            Me.dATEFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property STATUS() As String
        Get
            Return Me.sTATUSField
        End Get
        Set
            Me.sTATUSField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property STATUS_DESCRIPTION() As String
        Get
            Return Me.sTATUS_DESCRIPTIONField
        End Get
        Set
            Me.sTATUS_DESCRIPTIONField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property GIB_STATUS_CODE() As Integer
        Get
            Return Me.gIB_STATUS_CODEField
        End Get
        Set
            ' Like DATE, assigning the code here leaves GIB_STATUS_CODESpecified untouched.
            Me.gIB_STATUS_CODEField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property GIB_STATUS_CODESpecified() As Boolean
        Get
            Return Me.gIB_STATUS_CODEFieldSpecified
        End Get
        Set
            Me.gIB_STATUS_CODEFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property GIB_STATUS_DESCRIPTION() As String
        Get
            Return Me.gIB_STATUS_DESCRIPTIONField
        End Get
        Set
            Me.gIB_STATUS_DESCRIPTIONField = value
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
End Class

End Namespace
