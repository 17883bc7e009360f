Option Strict Off
Option Explicit On

Imports System

' Types and delegates of the authentication service proxy that the generated files refer to.
Namespace izibiz_login
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum GetGibUserListRequestTYPE
        
        '''<remarks/>
        CSV
        
        '''<remarks/>
        XML
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum AUTHORIZED
        
        '''<remarks/>
        Y
        
        '''<remarks/>
        N
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum PRODUCT
        
        '''<remarks/>
        EINVOICE
        
        '''<remarks/>
        EARCHIVE
        
        '''<remarks/>
        EDESPATCH
        
        '''<remarks/>
        CREDITNOTE
        
        '''<remarks/>
        RECONCILIATION
        
        '''<remarks/>
        CONNECTOR
        
        '''<remarks/>
        ELEDGER
        
        '''<remarks/>
        ELEDGERARCHIVE
        
        '''<remarks/>
        EINVOICEARCHIVE
        
        '''<remarks/>
        ESMM
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Enum PRODUCT_DETAIL_FLAG
        
        '''<remarks/>
        Y
        
        '''<remarks/>
        N
        
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoginCompletedEventHandler(ByVal sender As Object, ByVal e As LoginCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LogoutCompletedEventHandler(ByVal sender As Object, ByVal e As LogoutCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetGibUserListCompletedEventHandler(ByVal sender As Object, ByVal e As GetGibUserListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub CheckUserCompletedEventHandler(ByVal sender As Object, ByVal e As CheckUserCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetUserAuthorizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserAuthorizationCompletedEventArgs)
End Namespace
