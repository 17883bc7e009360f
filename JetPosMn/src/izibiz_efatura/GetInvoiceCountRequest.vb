' Asks for a count of invoices, filtered by an issue-date range, a CDATE range and a direction.
' Each of the four date bounds is a Date paired with an XmlIgnore'd Specified flag, so a bound
' reaches the XML only while its flag is True. An unflagged bound is omitted rather than sent as
' the Date default. Only the day of each bound is written, as xs:date. DIRECTION is omitted while
' it is Nothing. The members inherited from REQUEST are written before these.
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
    Public Class GetInvoiceCountRequest
        Inherits REQUEST

        ''' <summary>
        ''' Setting ISSUE_DATE_START without also setting ISSUE_DATE_STARTSpecified to True leaves
        ''' it out of the request.
        ''' </summary>
        Private iSSUE_DATE_STARTField As Date

        ''' <summary>
        ''' XmlSerializer looks up this flag by name and sets it to True when it reads an
        ''' ISSUE_DATE_START element.
        ''' </summary>
        Private iSSUE_DATE_STARTFieldSpecified As Boolean

        ''' <summary>
        ''' Either bound can be sent alone, because each has its own flag; sending only an end
        ''' leaves the start open in the XML.
        ''' </summary>
        Private iSSUE_DATE_ENDField As Date

        Private iSSUE_DATE_ENDFieldSpecified As Boolean

        ''' <summary>
        ''' The CDATE bounds follow the same pairing as the issue-date bounds, each with its own
        ''' Specified flag.
        ''' </summary>
        Private cDATE_STARTField As Date

        Private cDATE_STARTFieldSpecified As Boolean

        Private cDATE_ENDField As Date

        Private cDATE_ENDFieldSpecified As Boolean

        ''' <summary>
        ''' DIRECTION is an xs:token string and is left out while it is Nothing.
        ''' </summary>
        Private dIRECTIONField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>
        Public Property ISSUE_DATE_START() As Date
            Get
                Return Me.iSSUE_DATE_STARTField
            End Get
            Set
                ' The time of day is lost: a value of a given day at 18:45 is sent as that day
                ' alone.
                Me.iSSUE_DATE_STARTField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property ISSUE_DATE_STARTSpecified() As Boolean
            Get
                Return Me.iSSUE_DATE_STARTFieldSpecified
            End Get
            Set
                ' This flag is never raised by the setter of ISSUE_DATE_START; the caller must set
                ' it.
                Me.iSSUE_DATE_STARTFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>
        Public Property ISSUE_DATE_END() As Date
            Get
                Return Me.iSSUE_DATE_ENDField
            End Get
            Set
                Me.iSSUE_DATE_ENDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property ISSUE_DATE_ENDSpecified() As Boolean
            Get
                Return Me.iSSUE_DATE_ENDFieldSpecified
            End Get
            Set
                Me.iSSUE_DATE_ENDFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>
        Public Property CDATE_START() As Date
            Get
                Return Me.cDATE_STARTField
            End Get
            Set
                ' The date is stored even when CDATE_STARTSpecified is False; it is only left out
                ' at serialization time.
                Me.cDATE_STARTField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property CDATE_STARTSpecified() As Boolean
            Get
                Return Me.cDATE_STARTFieldSpecified
            End Get
            Set
                ' This is False by default, so a new request sends no CDATE_START.
                Me.cDATE_STARTFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>
        Public Property CDATE_END() As Date
            Get
                Return Me.cDATE_ENDField
            End Get
            Set
                Me.cDATE_ENDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property CDATE_ENDSpecified() As Boolean
            Get
                Return Me.cDATE_ENDFieldSpecified
            End Get
            Set
                ' Once it is raised, CDATE_END is written even if no date was assigned, which
                ' would send the Date default.
                Me.cDATE_ENDFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>
        Public Property DIRECTION() As String
            Get
                Return Me.dIRECTIONField
            End Get
            Set
                Me.dIRECTIONField = value
            End Set
        End Property
    End Class

End Namespace
