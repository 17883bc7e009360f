' Builds the query for fetching invoices. GetInvoiceWithTypeRequest adds an INVOICE_SEARCH_KEY and
' a HEADER_ONLY switch to the inherited REQUEST members.
' GetInvoiceWithTypeRequestINVOICE_SEARCH_KEY collects optional filters: identifiers, parties, a
' date range, read state, direction, payable amount and a draft flag. XmlSerializer writes each
' property as an unqualified child element. Reference-type filters left Nothing are omitted, and
' the Integer, Date and Boolean filters are written only while their XmlIgnore'd Specified flags
' are True. HEADER_ONLY is written only when it differs from N.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace izibiz_efatura


	'''<remarks/>
	<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl"), _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class GetInvoiceWithTypeRequest
		Inherits REQUEST

		''' <summary>
		''' While this is Nothing, no INVOICE_SEARCH_KEY element is written, and the request carries
		''' only the REQUEST members plus HEADER_ONLY if it was changed.
		''' </summary>
		Private iNVOICE_SEARCH_KEYField As GetInvoiceWithTypeRequestINVOICE_SEARCH_KEY

		''' <summary>
		''' This is initialized to N because HEADER_ONLY has a DefaultValue of N. XmlSerializer
		''' skips a value equal to its DefaultValue, so N is never written, and a missing element
		''' deserializes back to N. The match is exact, so a lowercase n would be written.
		''' </summary>
		Private hEADER_ONLYField As String = "N"

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property INVOICE_SEARCH_KEY() As GetInvoiceWithTypeRequestINVOICE_SEARCH_KEY
			Get
				Return Me.iNVOICE_SEARCH_KEYField
			End Get
			Set
				Me.iNVOICE_SEARCH_KEYField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token"), _
		 System.ComponentModel.DefaultValueAttribute("N")> _
		Public Property HEADER_ONLY() As String
			Get
				' A request that never assigns HEADER_ONLY sends no HEADER_ONLY element at all.
				Return Me.hEADER_ONLYField
			End Get
			Set
				Me.hEADER_ONLYField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.i2i.com/ei/wsdl"), _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class GetInvoiceWithTypeRequestINVOICE_SEARCH_KEY

		''' <summary>
		''' This Integer filter is written only while LIMITSpecified is True, which keeps a limit of
		''' 0 distinct from no limit.
		''' </summary>
		Private lIMITField As Integer

		''' <summary>
		''' XmlSerializer sets this to True when it reads a LIMIT element; callers set it themselves
		''' before serializing.
		''' </summary>
		Private lIMITFieldSpecified As Boolean

		''' <summary>
		''' ID, UUID, EXTERNAL_ID and TYPE are xs:normalizedString here, while FROM, TO, DIRECTION,
		''' SENDER and RECEIVER are xs:token.
		''' </summary>
		Private idField As String

		Private uUIDField As String

		Private eXTERNAL_IDField As String

		Private tYPEField As String

		Private fROMField As String

		Private toField As String

		''' <summary>
		''' START_DATE and END_DATE are written as xs:date, so a time of day is dropped and reads
		''' back as midnight.
		''' </summary>
		Private sTART_DATEField As Date

		''' <summary>
		''' While this is False, START_DATE is omitted even if it was assigned, so a search can give
		''' only an end bound.
		''' </summary>
		Private sTART_DATEFieldSpecified As Boolean

		Private eND_DATEField As Date

		''' <summary>
		''' This gates END_DATE the same way that START_DATESpecified gates START_DATE; each flag is
		''' independent of its date's setter.
		''' </summary>
		Private eND_DATEFieldSpecified As Boolean

		''' <summary>
		''' False is also the Boolean default, so a False filter is written only when
		''' READ_INCLUDEDSpecified is True.
		''' </summary>
		Private rEAD_INCLUDEDField As Boolean

		''' <summary>
		''' XmlSerializer raises this when it reads a READ_INCLUDED element. Left False, the filter
		''' is left out whatever READ_INCLUDED holds.
		''' </summary>
		Private rEAD_INCLUDEDFieldSpecified As Boolean

		Private dIRECTIONField As String

		Private sENDERField As String

		Private rECEIVERField As String

		''' <summary>
		''' This nested AmountType is written as a PAYABLE_AMOUNT child. Its content follows
		''' AmountType's own mapping, and Nothing omits it.
		''' </summary>
		Private pAYABLE_AMOUNTField As AmountType

		''' <summary>
		''' DRAFT_FLAG is a plain xs:string with no DefaultValue, so unlike HEADER_ONLY it is
		''' written whenever it is not Nothing.
		''' </summary>
		Private dRAFT_FLAGField As String

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property LIMIT() As Integer
			Get
				Return Me.lIMITField
			End Get
			Set
				' Assigning a limit does not raise LIMITSpecified, so both must be set for the
				' limit to be sent.
				Me.lIMITField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property LIMITSpecified() As Boolean
			Get
				Return Me.lIMITFieldSpecified
			End Get
			Set
				Me.lIMITFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
		Public Property ID() As String
			Get
				Return Me.idField
			End Get
			Set
				Me.idField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
		Public Property UUID() As String
			Get
				Return Me.uUIDField
			End Get
			Set
				Me.uUIDField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
		Public Property EXTERNAL_ID() As String
			Get
				Return Me.eXTERNAL_IDField
			End Get
			Set
				Me.eXTERNAL_IDField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
		Public Property [TYPE]() As String
			Get
				Return Me.tYPEField
			End Get
			Set
				Me.tYPEField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")> _
		Public Property FROM() As String
			Get
				Return Me.fROMField
			End Get
			Set
				Me.fROMField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")> _
		Public Property [TO]() As String
			Get
				Return Me.toField
			End Get
			Set
				Me.toField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")> _
		Public Property START_DATE() As Date
			Get
				Return Me.sTART_DATEField
			End Get
			Set
				' Assigning START_DATE leaves START_DATESpecified unchanged.
				Me.sTART_DATEField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property START_DATESpecified() As Boolean
			Get
				Return Me.sTART_DATEFieldSpecified
			End Get
			Set
				Me.sTART_DATEFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")> _
		Public Property END_DATE() As Date
			Get
				Return Me.eND_DATEField
			End Get
			Set
				Me.eND_DATEField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property END_DATESpecified() As Boolean
			Get
				Return Me.eND_DATEFieldSpecified
			End Get
			Set
				Me.eND_DATEFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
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
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property READ_INCLUDEDSpecified() As Boolean
			Get
				Return Me.rEAD_INCLUDEDFieldSpecified
			End Get
			Set
				Me.rEAD_INCLUDEDFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")> _
		Public Property DIRECTION() As String
			Get
				Return Me.dIRECTIONField
			End Get
			Set
				Me.dIRECTIONField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")> _
		Public Property SENDER() As String
			Get
				Return Me.sENDERField
			End Get
			Set
				Me.sENDERField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")> _
		Public Property RECEIVER() As String
			Get
				Return Me.rECEIVERField
			End Get
			Set
				Me.rECEIVERField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property PAYABLE_AMOUNT() As AmountType
			Get
				Return Me.pAYABLE_AMOUNTField
			End Get
			Set
				' The amount object is stored as given, and any later change to it shows up when
				' the request is serialized.
				Me.pAYABLE_AMOUNTField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property DRAFT_FLAG() As String
			Get
				Return Me.dRAFT_FLAGField
			End Get
			Set
				Me.dRAFT_FLAGField = value
			End Set
		End Property
	End Class

End Namespace
