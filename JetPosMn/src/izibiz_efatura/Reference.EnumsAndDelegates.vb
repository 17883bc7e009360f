Option Strict Off
Option Explicit On

Imports System

' Types and delegates of the e-invoice service proxy that the generated files refer to.
Namespace izibiz_efatura
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum MarkInvoiceRequestMARKValue
        
        '''<remarks/>
        READ
        
        '''<remarks/>
        UNREAD
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum MarkEnvelopeRequestMARKValue
        
        '''<remarks/>
        READ
        
        '''<remarks/>
        UNREAD
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Enum FLAG_VALUE
        
        '''<remarks/>
        Y
        
        '''<remarks/>
        N
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum DATE_TYPE
        
        '''<remarks/>
        ISSUE
        
        '''<remarks/>
        CREATE
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum GetUserListBinaryRequestTYPE
        
        '''<remarks/>
        CSV
        
        '''<remarks/>
        XML
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum USERTYPE
        
        '''<remarks/>
        USER
        
        '''<remarks/>
        ARCHIVE
        
        '''<remarks/>
        EARCHIVE
        
        '''<remarks/>
        EARCHIVE_ARCHIVE
        
        '''<remarks/>
        EDESPATCH
        
        '''<remarks/>
        EDESPATCH_ARCHIVE
        
        '''<remarks/>
        SERBEST_MESLEK
        
        '''<remarks/>
        MUSTAHSIL
        
        '''<remarks/>
        CHANGECUSTOMER
        
        '''<remarks/>
        ZREPORT
        
        '''<remarks/>
        EBILL
        
        '''<remarks/>
        EXCHANGE
        
        '''<remarks/>
        SIGORTAGIDER
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum SIGNTYPE
        
        '''<remarks/>
        HSM_CUSTOMER
        
        '''<remarks/>
        HSM_ENTEGRATOR
        
        '''<remarks/>
        HSM_CLIENT_SIGNED
        
        '''<remarks/>
        TOKEN_CUSTOMER
        
        '''<remarks/>
        TOKEN_ENTEGRATOR
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum USERCONTENTTYPE
        
        '''<remarks/>
        PROCESSUSER
        
        '''<remarks/>
        CANCELUSER
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoginCompletedEventHandler(ByVal sender As Object, ByVal e As LoginCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LogoutCompletedEventHandler(ByVal sender As Object, ByVal e As LogoutCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As LoadInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As SendInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub MarkInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As MarkInvoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetUserListCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetUserListBinaryCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserListBinaryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub CheckUserCompletedEventHandler(ByVal sender As Object, ByVal e As CheckUserCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetInvoiceStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoiceStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetInvoiceStatusAllCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoiceStatusAllCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub PrepareInvoiceResponseCompletedEventHandler(ByVal sender As Object, ByVal e As PrepareInvoiceResponseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendInvoiceResponseCompletedEventHandler(ByVal sender As Object, ByVal e As SendInvoiceResponseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendInvoiceResponseWithServerSignCompletedEventHandler(ByVal sender As Object, ByVal e As SendInvoiceResponseWithServerSignCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetEnvelopeCompletedEventHandler(ByVal sender As Object, ByVal e As GetEnvelopeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub MarkEnvelopeCompletedEventHandler(ByVal sender As Object, ByVal e As MarkEnvelopeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetEnvelopeStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetEnvelopeStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub getApplicationResponseCompletedEventHandler(ByVal sender As Object, ByVal e As getApplicationResponseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetInvoiceWithTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoiceWithTypeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetInvoiceCountCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoiceCountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub CancelDraftInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As CancelDraftInvoiceCompletedEventArgs)
End Namespace
