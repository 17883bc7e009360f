' Carries the outcome of asynchronous web service calls back to event handlers, with one class per
' operation. Each class keeps the raw result array, the exception and the cancelled flag given to
' its constructor. It also keeps the caller's user state, passing all but the array to the
' AsyncCompletedEventArgs base. Reading Result first lets the base class rethrow any failure or
' cancellation. Only after that check passes does it cast element 0 of the array to the
' operation's response type. Handlers should therefore check Error and Cancelled, or be ready to
' catch, before reading Result.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace izibiz_earsiv

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them, so
    ''' breakpoints inside the Result getters are the only way to stop here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ReadEArchiveReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the array exactly as the completing call supplied it; the constructor stores the
        ''' reference, so later changes to that array by its owner are visible through Result.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend limits construction to this assembly; exception and cancelled go to the base
        ''' class, which is what Result's check reads later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading this property is the point where a failed or cancelled call surfaces as an
        ''' exception, not when the event is raised.
        ''' </summary>
        Public ReadOnly Property Result() As ReadEArchiveReportResponse
            Get
                ' RaiseExceptionIfNecessary throws an InvalidOperationException when the call was
                ' cancelled, or a TargetInvocationException wrapping Error when it failed, so the
                ' array is never touched in those cases.
                Me.RaiseExceptionIfNecessary
                ' Only element 0 is read: for results = {resp}, Result returns resp; if element 0
                ' is Nothing, Result returns Nothing; if it is some other type, CType throws
                ' InvalidCastException.
                Return CType(Me.results(0),ReadEArchiveReportResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CancelEArchiveInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Same role as in the other classes: the unconverted array from the completed call, read
        ''' only at index 0.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' A successful completion must pass a non-empty array, since Result indexes it without a
        ''' length check.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CancelEArchiveInvoiceResponse
            Get
                ' A cancelled call raises here even if results also holds a response, because the
                ' base check runs before any indexing.
                Me.RaiseExceptionIfNecessary
                ' With no error and no cancellation, an empty array makes this line throw
                ' IndexOutOfRangeException and a Nothing array throws NullReferenceException.
                Return CType(Me.results(0),CancelEArchiveInvoiceResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetEArchiveReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The same userState object given here is returned by the base UserState property, letting
        ''' a handler match this completion to the request that started it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetEArchiveReportResponse
            Get
                ' Error is set by the completer, not detected here; this check only acts on what
                ' the constructor received.
                Me.RaiseExceptionIfNecessary
                ' The cast is re-run on every read, so repeated reads return the same object but
                ' repeat the error check each time.
                Return CType(Me.results(0),GetEArchiveReportResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetEArchiveInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetEArchiveInvoiceResponse
            Get
                ' For a failed call, the original exception is reachable as InnerException of the
                ' thrown TargetInvocationException, or directly through the Error property without
                ' any throw.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is expected to be a GetEArchiveInvoiceResponse; any extra elements in
                ' the array are ignored.
                Return CType(Me.results(0),GetEArchiveInvoiceResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetEArchiveInvoiceStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetEArchiveInvoiceStatusResponse
            Get
                ' Handlers that read Result without first checking Cancelled will get an exception
                ' on cancellation rather than Nothing.
                Me.RaiseExceptionIfNecessary
                ' Returns the stored object itself, not a copy, so changes a handler makes to it
                ' are seen by other readers of Result.
                Return CType(Me.results(0),GetEArchiveInvoiceStatusResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CancelEDefterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Follows the same order as the other classes: base check first, then cast of element 0.
        ''' </summary>
        Public ReadOnly Property Result() As CancelEDefterResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelEDefterResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetGenericArchiveByPeriodCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns GetGenericArchiveByPeriodResponse only after the error and cancellation check
        ''' passes.
        ''' </summary>
        Public ReadOnly Property Result() As GetGenericArchiveByPeriodResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetGenericArchiveByPeriodResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetGenericArchiveStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same guard and cast pattern; a Nothing in element 0 passes through as a Nothing result.
        ''' </summary>
        Public ReadOnly Property Result() As GetGenericArchiveStatusResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetGenericArchiveStatusResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetEmailEarchiveInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading Result inside a try block is needed if the handler does not check Error first.
        ''' </summary>
        Public ReadOnly Property Result() As GetEmailEarchiveInvoiceResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetEmailEarchiveInvoiceResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class SendSmsEarchiveInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Element 0 must hold a SendSmsEarchiveInvoiceResponse, otherwise the CType below throws
        ''' InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As SendSmsEarchiveInvoiceResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SendSmsEarchiveInvoiceResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetEArchiveInvoiceListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' As elsewhere, success with an empty array fails on indexing, not on the check.
        ''' </summary>
        Public ReadOnly Property Result() As GetEArchiveInvoiceListResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetEArchiveInvoiceListResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class MarkEArchiveInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result throws for failed or cancelled calls and returns element 0 cast to
        ''' MarkEArchiveInvoiceResponse otherwise.
        ''' </summary>
        Public ReadOnly Property Result() As MarkEArchiveInvoiceResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),MarkEArchiveInvoiceResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EArchiveInvoiceCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same contract as the other classes: check the base state, then cast element 0.
        ''' </summary>
        Public ReadOnly Property Result() As EArchiveInvoiceCountResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' For results = {countResp} with no error, this returns countResp typed as
                ' EArchiveInvoiceCountResponse.
                Return CType(Me.results(0),EArchiveInvoiceCountResponse)
            End Get
        End Property
    End Class

End Namespace
