' Wraps a single GIBUSER for a user-check call. XmlSerializer writes it as an unqualified USER
' child element after the members inherited from REQUEST.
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
	Public Class CheckUserRequest
		Inherits REQUEST

		''' <summary>
		''' While this is Nothing, no USER element is written. The content of the element follows
		''' GIBUSER's own XML mapping.
		''' </summary>
		Private uSERField As GIBUSER

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property USER() As GIBUSER
			Get
				Return Me.uSERField
			End Get
			Set
				Me.uSERField = value
			End Set
		End Property
	End Class

End Namespace
