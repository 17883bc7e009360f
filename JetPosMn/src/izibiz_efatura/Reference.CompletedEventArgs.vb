' Holds the outcome of finished asynchronous web service calls, with one class per operation. Each
' class pairs the raw result array with the error, cancellation flag and caller state kept by the
' AsyncCompletedEventArgs base. Instances can only be built inside this assembly because the
' constructors are Friend, and the code that finishes a call passes in its result array and any
' failure. Reading Result first lets the base class rethrow a recorded error or report
' cancellation. Only then does it cast the first array slot to the operation's response type, so
' handlers should check Error or Cancelled before touching Result, or be ready to catch.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace izibiz_efatura
    
    ''' <summary>
    ''' Completion data for the envelope-marking call. The classes that follow repeat this shape and
    ''' differ only in the type that Result returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MarkEnvelopeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values returned by the call, kept exactly as passed in. Result only ever reads slot
        ''' 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Error, cancellation and user state go to the base class so Error, Cancelled and
        ''' UserState behave as usual, and results is stored for later unpacking.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As MarkEnvelopeResponse
            Get
                ' Throws first when the call failed or was cancelled, so the indexing and cast
                ' below run only for a call that completed without error.
                Me.RaiseExceptionIfNecessary
                ' A Nothing in slot 0 comes back as Nothing, while an object of another type makes
                ' the cast throw InvalidCastException.
                Return CType(Me.results(0),MarkEnvelopeResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetEnvelopeStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ENVELOPE()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the array object in slot 0 unchanged, so a Nothing slot gives Nothing
                ' rather than an empty array.
                Return CType(Me.results(0),ENVELOPE())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getApplicationResponseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As getAppRespResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard-then-cast sequence, typed to getAppRespResponseType.
                Return CType(Me.results(0),getAppRespResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInvoiceWithTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As INVOICE()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the INVOICE array from slot 0 as is, so callers looping over it should
                ' test it for Nothing first.
                Return CType(Me.results(0),INVOICE())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInvoiceCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetInvoiceCountResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard-then-cast sequence, returning the single GetInvoiceCountResponse
                ' object.
                Return CType(Me.results(0),GetInvoiceCountResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelDraftInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CancelDraftInvoiceResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard-then-cast sequence, returning the CancelDraftInvoiceResponse object.
                Return CType(Me.results(0),CancelDraftInvoiceResponse)
            End Get
        End Property
    End Class
    
End Namespace
