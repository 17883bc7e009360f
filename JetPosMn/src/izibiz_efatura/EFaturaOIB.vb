' Calls a SOAP web service over HTTP for the rest of the program through one client class that
' inherits SoapHttpClientProtocol and exposes twenty-one remote operations. Each operation has a
' blocking method that passes its single request object to Invoke and casts the first result. It
' also has two Async overloads that start the same call through InvokeAsync and later raise a
' typed Completed event. The Async path relies on shared per-operation state: a callback delegate
' cached in a private field on first use, and the event's subscriber list, which is checked before
' any arguments are built. The constructor takes the endpoint from application settings. The
' shadowed Url and UseDefaultCredentials properties keep a flag so that default credentials
' switched on automatically for a localhost endpoint are dropped again when the URL moves away,
' unless a caller chose them.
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
    ''' The XmlInclude attributes register CUSTOMER, PARTINFO, LOV_VALUEType, REQUEST_INFOType,
    ''' REQUEST and the USERCONTENT array with XmlSerializer. Values of those types can then be
    ''' written and read where a member is declared with a more general type; without the
    ''' registration, serializing such a value raises an error at run time. The binding attribute
    ''' names the port binding and XML namespace that every operation below belongs to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EFaturaOIBPortBinding", [Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CUSTOMER)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PARTINFO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LOV_VALUEType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(REQUEST_INFOType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(REQUEST)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(USERCONTENT()))>  _
    Public Class EFaturaOIB
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one SendOrPostCallback field per operation, each left Nothing until that
        ''' operation's two-argument Async overload first runs. The overload then stores a delegate
        ''' to the matching On...OperationCompleted method and reuses it for every later call on
        ''' this instance.
        ''' </summary>
        Private LoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogoutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MarkInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserListBinaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoiceStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoiceStatusAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PrepareInvoiceResponseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendInvoiceResponseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendInvoiceResponseWithServerSignOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEnvelopeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MarkEnvelopeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEnvelopeStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getApplicationResponseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoiceWithTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoiceCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelDraftInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once a caller sets UseDefaultCredentials through the shadowed property, or
        ''' when the constructor finds a non-local URL. While it is False, the Url setter may switch
        ''' default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Picks the credential mode from the endpoint. A local endpoint gets default credentials
        ''' marked as automatic; any other endpoint leaves the base default alone and locks out
        ''' later automatic changes.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below, so its credential rule
            ' applies even to this first assignment of the setting's value.
            Me.Url = My.MySettings.Default.JetPosMn_izibiz_efatura_EFaturaOIB
            ' Example: a URL whose host is localhost and whose port is 8080 takes this branch. The
            ' same host on port 80, or any remote host, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Setting Me.UseDefaultCredentials on the line above went through the shadowed
                ' setter, which set the flag to True. Resetting it here records that the choice
                ' was automatic, so a later Url change to a non-local address can undo it.
                ' Swapping these two lines would leave the flag True.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a non-local starting URL the flag is fixed at True, so later Url changes
                ' never alter UseDefaultCredentials on their own, even when the new URL is local.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can withdraw default credentials that
        ''' only the local-endpoint rule had switched on.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, no caller set
                ' credentials explicitly, and the new URL is not local. Example: moving from
                ' localhost:8080 to a remote host turns credentials off; moving from
                ' localhost:8080 to localhost:9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase rather than Me, so the explicit flag stays False and
                    ' the credential state is still treated as automatic for later URL changes.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The assignment comes only after the check, which needs the previous value in
                ' MyBase.Url; reversing the order would compare the new URL with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment, True or False, records that the caller
        ''' chose the credential mode.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on, the Url setter no longer overrides the caller's choice for this
                ' instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' There is one Completed event per operation. VB keeps each subscriber list in a hidden
        ''' field named after the event with an Event suffix, and the On...OperationCompleted
        ''' methods test that field before raising.
        ''' </summary>
        Public Event LoginCompleted As LoginCompletedEventHandler
        
        Public Event LogoutCompleted As LogoutCompletedEventHandler
        
        Public Event LoadInvoiceCompleted As LoadInvoiceCompletedEventHandler
        
        Public Event SendInvoiceCompleted As SendInvoiceCompletedEventHandler
        
        Public Event GetInvoiceCompleted As GetInvoiceCompletedEventHandler
        
        Public Event MarkInvoiceCompleted As MarkInvoiceCompletedEventHandler
        
        Public Event GetUserListCompleted As GetUserListCompletedEventHandler
        
        Public Event GetUserListBinaryCompleted As GetUserListBinaryCompletedEventHandler
        
        Public Event CheckUserCompleted As CheckUserCompletedEventHandler
        
        Public Event GetInvoiceStatusCompleted As GetInvoiceStatusCompletedEventHandler
        
        Public Event GetInvoiceStatusAllCompleted As GetInvoiceStatusAllCompletedEventHandler
        
        Public Event PrepareInvoiceResponseCompleted As PrepareInvoiceResponseCompletedEventHandler
        
        Public Event SendInvoiceResponseCompleted As SendInvoiceResponseCompletedEventHandler
        
        Public Event SendInvoiceResponseWithServerSignCompleted As SendInvoiceResponseWithServerSignCompletedEventHandler
        
        Public Event GetEnvelopeCompleted As GetEnvelopeCompletedEventHandler
        
        Public Event MarkEnvelopeCompleted As MarkEnvelopeCompletedEventHandler
        
        Public Event GetEnvelopeStatusCompleted As GetEnvelopeStatusCompletedEventHandler
        
        Public Event getApplicationResponseCompleted As getApplicationResponseCompletedEventHandler
        
        Public Event GetInvoiceWithTypeCompleted As GetInvoiceWithTypeCompletedEventHandler
        
        Public Event GetInvoiceCountCompleted As GetInvoiceCountCompletedEventHandler
        
        Public Event CancelDraftInvoiceCompleted As CancelDraftInvoiceCompletedEventHandler
        
        ''' <summary>
        ''' This is document/literal with Bare parameters: the LoginRequest object itself is
        ''' serialized as the SOAP body element in the binding's namespace, and the LoginResponse
        ''' reply element is deserialized as the return value. The empty first argument sends an
        ''' empty SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Login(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal LoginRequest As LoginRequest) As <System.Xml.Serialization.XmlElementAttribute("LoginResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> LoginResponse
            ' Invoke finds this method's serialization metadata by the name given, so the string
            ' must match the method name exactly. It blocks until the reply arrives and throws on
            ' a SOAP fault or transport error instead of returning.
            Dim results() As Object = Me.Invoke("Login", New Object() {LoginRequest})
            ' With Bare style the results array holds one element, the deserialized reply, so only
            ' index 0 is read.
            Return CType(results(0),LoginResponse)
        End Function
        
        ''' <summary>
        ''' The short overload passes Nothing as user state. The LoginCompleted event then reports
        ''' Nothing as UserState, so overlapping Login calls cannot be told apart there.
        ''' </summary>
        Public Overloads Sub LoginAsync(ByVal LoginRequest As LoginRequest)
            Me.LoginAsync(LoginRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once, and the outcome arrives later through LoginCompleted. userState is
        ''' handed back in the event arguments and is also the key that CancelAsync matches against.
        ''' </summary>
        Public Overloads Sub LoginAsync(ByVal LoginRequest As LoginRequest, ByVal userState As Object)
            ' The delegate is created on first use and kept, so every Login call on this instance
            ' shares the same callback.
            If (Me.LoginOperationCompleted Is Nothing) Then
                Me.LoginOperationCompleted = AddressOf Me.OnLoginOperationCompleted
            End If
            ' InvokeAsync runs the exchange in the background and calls the callback through the
            ' synchronization context captured when the call started, so in a forms program the
            ' event fires on the thread that started it.
            Me.InvokeAsync("Login", New Object() {LoginRequest}, Me.LoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the untyped base-class callback to the typed LoginCompleted event.
        ''' </summary>
        Private Sub OnLoginOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the result, error or cancellation is discarded without
            ' any notice.
            If (Not (Me.LoginCompletedEvent) Is Nothing) Then
                ' The base class hands over an InvokeCompletedEventArgs carrying the results
                ' array, any exception, the Cancelled flag and the caller's userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed or cancelled call also reaches this line, so handlers should check
                ' Error and Cancelled before touching the result.
                RaiseEvent LoginCompleted(Me, New LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same bare shape as Login: LogoutRequest goes out as the body element and LogoutResponse
        ''' comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Logout(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal LogoutRequest As LogoutRequest) As <System.Xml.Serialization.XmlElementAttribute("LogoutResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> LogoutResponse
            ' Login and Logout are independent calls. This class stores nothing between them, so
            ' any session value must be carried by the caller inside the request objects.
            Dim results() As Object = Me.Invoke("Logout", New Object() {LogoutRequest})
            Return CType(results(0),LogoutResponse)
        End Function
        
        Public Overloads Sub LogoutAsync(ByVal LogoutRequest As LogoutRequest)
            Me.LogoutAsync(LogoutRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has its own cached callback and event, separate from Login's, so a Logout can be pending
        ''' while a Login is also pending on the same instance.
        ''' </summary>
        Public Overloads Sub LogoutAsync(ByVal LogoutRequest As LogoutRequest, ByVal userState As Object)
            If (Me.LogoutOperationCompleted Is Nothing) Then
                Me.LogoutOperationCompleted = AddressOf Me.OnLogoutOperationCompleted
            End If
            Me.InvokeAsync("Logout", New Object() {LogoutRequest}, Me.LogoutOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogoutOperationCompleted(ByVal arg As Object)
            ' Logout outcomes reach the program only through this check; with no subscriber they
            ' are dropped.
            If (Not (Me.LogoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogoutCompleted(Me, New LogoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' LoadInvoiceRequest is written as the body element and the LoadInvoiceResponse element
        ''' becomes the return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function LoadInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal LoadInvoiceRequest As LoadInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("LoadInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> LoadInvoiceResponse
            ' Blocking call; on a fault it throws before the cast below runs.
            Dim results() As Object = Me.Invoke("LoadInvoice", New Object() {LoadInvoiceRequest})
            Return CType(results(0),LoadInvoiceResponse)
        End Function
        
        Public Overloads Sub LoadInvoiceAsync(ByVal LoadInvoiceRequest As LoadInvoiceRequest)
            Me.LoadInvoiceAsync(LoadInvoiceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts LoadInvoice in the background; the typed result arrives through
        ''' LoadInvoiceCompleted with the same userState.
        ''' </summary>
        Public Overloads Sub LoadInvoiceAsync(ByVal LoadInvoiceRequest As LoadInvoiceRequest, ByVal userState As Object)
            If (Me.LoadInvoiceOperationCompleted Is Nothing) Then
                Me.LoadInvoiceOperationCompleted = AddressOf Me.OnLoadInvoiceOperationCompleted
            End If
            Me.InvokeAsync("LoadInvoice", New Object() {LoadInvoiceRequest}, Me.LoadInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' LoadInvoiceCompletedEventArgs is built from the same four values every operation
                ' passes on: results, error, cancelled flag and user state.
                RaiseEvent LoadInvoiceCompleted(Me, New LoadInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SendInvoiceRequest is the body element and the SendInvoiceResponse element is the single
        ''' reply object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SendInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal SendInvoiceRequest As SendInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("SendInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> SendInvoiceResponse
            ' The operation name string is what ties this call to its metadata; a mismatch with
            ' the method name breaks both this method and SendInvoiceAsync.
            Dim results() As Object = Me.Invoke("SendInvoice", New Object() {SendInvoiceRequest})
            Return CType(results(0),SendInvoiceResponse)
        End Function
        
        Public Overloads Sub SendInvoiceAsync(ByVal SendInvoiceRequest As SendInvoiceRequest)
            Me.SendInvoiceAsync(SendInvoiceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached callback, so the SendInvoice and LoadInvoice async calls raise
        ''' separate events.
        ''' </summary>
        Public Overloads Sub SendInvoiceAsync(ByVal SendInvoiceRequest As SendInvoiceRequest, ByVal userState As Object)
            If (Me.SendInvoiceOperationCompleted Is Nothing) Then
                Me.SendInvoiceOperationCompleted = AddressOf Me.OnSendInvoiceOperationCompleted
            End If
            Me.InvokeAsync("SendInvoice", New Object() {SendInvoiceRequest}, Me.SendInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendInvoiceCompleted(Me, New SendInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the single-object replies, the GetInvoiceResponse element is read as an XML
        ''' array. Each unqualified child element, named after the INVOICE type, becomes one item,
        ''' and IsNullable False means items are not written as nil elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetInvoiceRequest As GetInvoiceRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl"), System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> INVOICE()
            Dim results() As Object = Me.Invoke("GetInvoice", New Object() {GetInvoiceRequest})
            ' Casts to INVOICE(), the same element type that GetInvoiceStatusAll and
            ' GetInvoiceWithType return.
            Return CType(results(0),INVOICE())
        End Function
        
        Public Overloads Sub GetInvoiceAsync(ByVal GetInvoiceRequest As GetInvoiceRequest)
            Me.GetInvoiceAsync(GetInvoiceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The result array reaches GetInvoiceCompleted handlers through
        ''' GetInvoiceCompletedEventArgs rather than as a return value.
        ''' </summary>
        Public Overloads Sub GetInvoiceAsync(ByVal GetInvoiceRequest As GetInvoiceRequest, ByVal userState As Object)
            If (Me.GetInvoiceOperationCompleted Is Nothing) Then
                Me.GetInvoiceOperationCompleted = AddressOf Me.OnGetInvoiceOperationCompleted
            End If
            Me.InvokeAsync("GetInvoice", New Object() {GetInvoiceRequest}, Me.GetInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoiceCompleted(Me, New GetInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MarkInvoiceRequest goes out bare and MarkInvoiceResponse comes back as one object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MarkInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal MarkInvoiceRequest As MarkInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("MarkInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> MarkInvoiceResponse
            Dim results() As Object = Me.Invoke("MarkInvoice", New Object() {MarkInvoiceRequest})
            Return CType(results(0),MarkInvoiceResponse)
        End Function
        
        Public Overloads Sub MarkInvoiceAsync(ByVal MarkInvoiceRequest As MarkInvoiceRequest)
            Me.MarkInvoiceAsync(MarkInvoiceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async counterpart of MarkInvoice; the result arrives through MarkInvoiceCompleted.
        ''' </summary>
        Public Overloads Sub MarkInvoiceAsync(ByVal MarkInvoiceRequest As MarkInvoiceRequest, ByVal userState As Object)
            If (Me.MarkInvoiceOperationCompleted Is Nothing) Then
                Me.MarkInvoiceOperationCompleted = AddressOf Me.OnMarkInvoiceOperationCompleted
            End If
            Me.InvokeAsync("MarkInvoice", New Object() {MarkInvoiceRequest}, Me.MarkInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnMarkInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.MarkInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MarkInvoiceCompleted(Me, New MarkInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetUserListRequest is the body element; the whole GetUserListResponse element is
        ''' returned as one object rather than as an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetUserList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetUserListRequest As GetUserListRequest) As <System.Xml.Serialization.XmlElementAttribute("GetUserListResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> GetUserListResponse
            Dim results() As Object = Me.Invoke("GetUserList", New Object() {GetUserListRequest})
            Return CType(results(0),GetUserListResponse)
        End Function
        
        Public Overloads Sub GetUserListAsync(ByVal GetUserListRequest As GetUserListRequest)
            Me.GetUserListAsync(GetUserListRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetUserListAsync(ByVal GetUserListRequest As GetUserListRequest, ByVal userState As Object)
            If (Me.GetUserListOperationCompleted Is Nothing) Then
                Me.GetUserListOperationCompleted = AddressOf Me.OnGetUserListOperationCompleted
            End If
            Me.InvokeAsync("GetUserList", New Object() {GetUserListRequest}, Me.GetUserListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserListCompleted(Me, New GetUserListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request-and-reply shape as GetUserList, but with its own request and response types
        ''' and its own operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetUserListBinary(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetUserListBinaryRequest As GetUserListBinaryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetUserListBinaryResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> GetUserListBinaryResponse
            Dim results() As Object = Me.Invoke("GetUserListBinary", New Object() {GetUserListBinaryRequest})
            Return CType(results(0),GetUserListBinaryResponse)
        End Function
        
        Public Overloads Sub GetUserListBinaryAsync(ByVal GetUserListBinaryRequest As GetUserListBinaryRequest)
            Me.GetUserListBinaryAsync(GetUserListBinaryRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Runs independently of GetUserListAsync, each with its own cached callback and Completed
        ''' event.
        ''' </summary>
        Public Overloads Sub GetUserListBinaryAsync(ByVal GetUserListBinaryRequest As GetUserListBinaryRequest, ByVal userState As Object)
            If (Me.GetUserListBinaryOperationCompleted Is Nothing) Then
                Me.GetUserListBinaryOperationCompleted = AddressOf Me.OnGetUserListBinaryOperationCompleted
            End If
            Me.InvokeAsync("GetUserListBinary", New Object() {GetUserListBinaryRequest}, Me.GetUserListBinaryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserListBinaryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserListBinaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserListBinaryCompleted(Me, New GetUserListBinaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is an array whose child elements must be named USER and are mapped to GIBUSER.
        ''' Children under any other name are not matched and are left out of the array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CheckUser(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal CheckUserRequest As CheckUserRequest) As <System.Xml.Serialization.XmlArrayAttribute("CheckUserResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl"), System.Xml.Serialization.XmlArrayItemAttribute("USER", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> GIBUSER()
            Dim results() As Object = Me.Invoke("CheckUser", New Object() {CheckUserRequest})
            ' Result is a GIBUSER array, not a response wrapper object.
            Return CType(results(0),GIBUSER())
        End Function
        
        Public Overloads Sub CheckUserAsync(ByVal CheckUserRequest As CheckUserRequest)
            Me.CheckUserAsync(CheckUserRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' CheckUserCompleted receives the GIBUSER array through its event arguments once the call
        ''' finishes.
        ''' </summary>
        Public Overloads Sub CheckUserAsync(ByVal CheckUserRequest As CheckUserRequest, ByVal userState As Object)
            If (Me.CheckUserOperationCompleted Is Nothing) Then
                Me.CheckUserOperationCompleted = AddressOf Me.OnCheckUserOperationCompleted
            End If
            Me.InvokeAsync("CheckUser", New Object() {CheckUserRequest}, Me.CheckUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckUserCompleted(Me, New CheckUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetInvoiceStatusRequest is sent bare and the GetInvoiceStatusResponse element is
        ''' returned whole.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetInvoiceStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetInvoiceStatusRequest As GetInvoiceStatusRequest) As <System.Xml.Serialization.XmlElementAttribute("GetInvoiceStatusResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> GetInvoiceStatusResponse
            Dim results() As Object = Me.Invoke("GetInvoiceStatus", New Object() {GetInvoiceStatusRequest})
            Return CType(results(0),GetInvoiceStatusResponse)
        End Function
        
        Public Overloads Sub GetInvoiceStatusAsync(ByVal GetInvoiceStatusRequest As GetInvoiceStatusRequest)
            Me.GetInvoiceStatusAsync(GetInvoiceStatusRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetInvoiceStatusAsync(ByVal GetInvoiceStatusRequest As GetInvoiceStatusRequest, ByVal userState As Object)
            If (Me.GetInvoiceStatusOperationCompleted Is Nothing) Then
                Me.GetInvoiceStatusOperationCompleted = AddressOf Me.OnGetInvoiceStatusOperationCompleted
            End If
            Me.InvokeAsync("GetInvoiceStatus", New Object() {GetInvoiceStatusRequest}, Me.GetInvoiceStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoiceStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoiceStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoiceStatusCompleted(Me, New GetInvoiceStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Items named INVOICE_STATUS are read into INVOICE objects, so this status list reuses the
        ''' invoice type instead of a dedicated one. Only the fields present in those elements are
        ''' filled.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetInvoiceStatusAll(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetInvoiceStatusAllRequest As GetInvoiceStatusAllRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetInvoiceStatusAllResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl"), System.Xml.Serialization.XmlArrayItemAttribute("INVOICE_STATUS", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> INVOICE()
            Dim results() As Object = Me.Invoke("GetInvoiceStatusAll", New Object() {GetInvoiceStatusAllRequest})
            ' Casts to INVOICE() even though the item elements are named INVOICE_STATUS; the
            ' attribute above supplies the mapping.
            Return CType(results(0),INVOICE())
        End Function
        
        Public Overloads Sub GetInvoiceStatusAllAsync(ByVal GetInvoiceStatusAllRequest As GetInvoiceStatusAllRequest)
            Me.GetInvoiceStatusAllAsync(GetInvoiceStatusAllRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetInvoiceStatusAllAsync(ByVal GetInvoiceStatusAllRequest As GetInvoiceStatusAllRequest, ByVal userState As Object)
            If (Me.GetInvoiceStatusAllOperationCompleted Is Nothing) Then
                Me.GetInvoiceStatusAllOperationCompleted = AddressOf Me.OnGetInvoiceStatusAllOperationCompleted
            End If
            Me.InvokeAsync("GetInvoiceStatusAll", New Object() {GetInvoiceStatusAllRequest}, Me.GetInvoiceStatusAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoiceStatusAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoiceStatusAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoiceStatusAllCompleted(Me, New GetInvoiceStatusAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns one base64Binary item per APPRESPONSE child of the
        ''' PrepareInvoiceResponseResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function PrepareInvoiceResponse(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal PrepareInvoiceResponseRequest As PrepareInvoiceResponseRequest) As <System.Xml.Serialization.XmlArrayAttribute("PrepareInvoiceResponseResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl"), System.Xml.Serialization.XmlArrayItemAttribute("APPRESPONSE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> base64Binary()
            Dim results() As Object = Me.Invoke("PrepareInvoiceResponse", New Object() {PrepareInvoiceResponseRequest})
            ' The array is returned as read; nothing here combines or checks its items.
            Return CType(results(0),base64Binary())
        End Function
        
        Public Overloads Sub PrepareInvoiceResponseAsync(ByVal PrepareInvoiceResponseRequest As PrepareInvoiceResponseRequest)
            Me.PrepareInvoiceResponseAsync(PrepareInvoiceResponseRequest, Nothing)
        End Sub
        
        Public Overloads Sub PrepareInvoiceResponseAsync(ByVal PrepareInvoiceResponseRequest As PrepareInvoiceResponseRequest, ByVal userState As Object)
            If (Me.PrepareInvoiceResponseOperationCompleted Is Nothing) Then
                Me.PrepareInvoiceResponseOperationCompleted = AddressOf Me.OnPrepareInvoiceResponseOperationCompleted
            End If
            Me.InvokeAsync("PrepareInvoiceResponse", New Object() {PrepareInvoiceResponseRequest}, Me.PrepareInvoiceResponseOperationCompleted, userState)
        End Sub
        
        Private Sub OnPrepareInvoiceResponseOperationCompleted(ByVal arg As Object)
            If (Not (Me.PrepareInvoiceResponseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PrepareInvoiceResponseCompleted(Me, New PrepareInvoiceResponseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SendInvoiceResponseRequest is the body element and SendInvoiceResponseResponse the
        ''' single reply object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SendInvoiceResponse(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal SendInvoiceResponseRequest As SendInvoiceResponseRequest) As <System.Xml.Serialization.XmlElementAttribute("SendInvoiceResponseResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> SendInvoiceResponseResponse
            Dim results() As Object = Me.Invoke("SendInvoiceResponse", New Object() {SendInvoiceResponseRequest})
            Return CType(results(0),SendInvoiceResponseResponse)
        End Function
        
        Public Overloads Sub SendInvoiceResponseAsync(ByVal SendInvoiceResponseRequest As SendInvoiceResponseRequest)
            Me.SendInvoiceResponseAsync(SendInvoiceResponseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async counterpart; handlers attach to SendInvoiceResponseCompleted, which is separate
        ''' from SendInvoiceCompleted.
        ''' </summary>
        Public Overloads Sub SendInvoiceResponseAsync(ByVal SendInvoiceResponseRequest As SendInvoiceResponseRequest, ByVal userState As Object)
            If (Me.SendInvoiceResponseOperationCompleted Is Nothing) Then
                Me.SendInvoiceResponseOperationCompleted = AddressOf Me.OnSendInvoiceResponseOperationCompleted
            End If
            Me.InvokeAsync("SendInvoiceResponse", New Object() {SendInvoiceResponseRequest}, Me.SendInvoiceResponseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendInvoiceResponseOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendInvoiceResponseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendInvoiceResponseCompleted(Me, New SendInvoiceResponseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as SendInvoiceResponse but a distinct operation, with request and reply types
        ''' of its own.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SendInvoiceResponseWithServerSign(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal SendInvoiceResponseWithServerSignRequest As SendInvoiceResponseWithServerSignRequest) As <System.Xml.Serialization.XmlElementAttribute("SendInvoiceResponseWithServerSignResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> SendInvoiceResponseWithServerSignResponse
            Dim results() As Object = Me.Invoke("SendInvoiceResponseWithServerSign", New Object() {SendInvoiceResponseWithServerSignRequest})
            Return CType(results(0),SendInvoiceResponseWithServerSignResponse)
        End Function
        
        Public Overloads Sub SendInvoiceResponseWithServerSignAsync(ByVal SendInvoiceResponseWithServerSignRequest As SendInvoiceResponseWithServerSignRequest)
            Me.SendInvoiceResponseWithServerSignAsync(SendInvoiceResponseWithServerSignRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Its callback field and event are separate from SendInvoiceResponse's, so both kinds of
        ''' call can be outstanding together.
        ''' </summary>
        Public Overloads Sub SendInvoiceResponseWithServerSignAsync(ByVal SendInvoiceResponseWithServerSignRequest As SendInvoiceResponseWithServerSignRequest, ByVal userState As Object)
            If (Me.SendInvoiceResponseWithServerSignOperationCompleted Is Nothing) Then
                Me.SendInvoiceResponseWithServerSignOperationCompleted = AddressOf Me.OnSendInvoiceResponseWithServerSignOperationCompleted
            End If
            Me.InvokeAsync("SendInvoiceResponseWithServerSign", New Object() {SendInvoiceResponseWithServerSignRequest}, Me.SendInvoiceResponseWithServerSignOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendInvoiceResponseWithServerSignOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendInvoiceResponseWithServerSignCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendInvoiceResponseWithServerSignCompleted(Me, New SendInvoiceResponseWithServerSignCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The GetEnvelopeResponse element is read as an array of ENVELOPE items whose element
        ''' names default to the type name and carry no namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetEnvelope(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetEnvelopeRequest As GetEnvelopeRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetEnvelopeResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl"), System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ENVELOPE()
            Dim results() As Object = Me.Invoke("GetEnvelope", New Object() {GetEnvelopeRequest})
            Return CType(results(0),ENVELOPE())
        End Function
        
        Public Overloads Sub GetEnvelopeAsync(ByVal GetEnvelopeRequest As GetEnvelopeRequest)
            Me.GetEnvelopeAsync(GetEnvelopeRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' GetEnvelopeCompleted delivers the ENVELOPE array through its event arguments.
        ''' </summary>
        Public Overloads Sub GetEnvelopeAsync(ByVal GetEnvelopeRequest As GetEnvelopeRequest, ByVal userState As Object)
            If (Me.GetEnvelopeOperationCompleted Is Nothing) Then
                Me.GetEnvelopeOperationCompleted = AddressOf Me.OnGetEnvelopeOperationCompleted
            End If
            Me.InvokeAsync("GetEnvelope", New Object() {GetEnvelopeRequest}, Me.GetEnvelopeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEnvelopeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEnvelopeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEnvelopeCompleted(Me, New GetEnvelopeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MarkEnvelopeRequest goes out bare and MarkEnvelopeResponse comes back as one object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MarkEnvelope(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal MarkEnvelopeRequest As MarkEnvelopeRequest) As <System.Xml.Serialization.XmlElementAttribute("MarkEnvelopeResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> MarkEnvelopeResponse
            Dim results() As Object = Me.Invoke("MarkEnvelope", New Object() {MarkEnvelopeRequest})
            Return CType(results(0),MarkEnvelopeResponse)
        End Function
        
        Public Overloads Sub MarkEnvelopeAsync(ByVal MarkEnvelopeRequest As MarkEnvelopeRequest)
            Me.MarkEnvelopeAsync(MarkEnvelopeRequest, Nothing)
        End Sub
        
        Public Overloads Sub MarkEnvelopeAsync(ByVal MarkEnvelopeRequest As MarkEnvelopeRequest, ByVal userState As Object)
            If (Me.MarkEnvelopeOperationCompleted Is Nothing) Then
                Me.MarkEnvelopeOperationCompleted = AddressOf Me.OnMarkEnvelopeOperationCompleted
            End If
            Me.InvokeAsync("MarkEnvelope", New Object() {MarkEnvelopeRequest}, Me.MarkEnvelopeOperationCompleted, userState)
        End Sub
        
        Private Sub OnMarkEnvelopeOperationCompleted(ByVal arg As Object)
            If (Not (Me.MarkEnvelopeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MarkEnvelopeCompleted(Me, New MarkEnvelopeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the same ENVELOPE array type as GetEnvelope, read from the
        ''' GetEnvelopeStatusResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetEnvelopeStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetEnvelopeStatusRequest As GetEnvelopeStatusRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetEnvelopeStatusResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl"), System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ENVELOPE()
            Dim results() As Object = Me.Invoke("GetEnvelopeStatus", New Object() {GetEnvelopeStatusRequest})
            ' Because both envelope calls return ENVELOPE(), code that handles one reply can take
            ' the other, provided it only uses fields that are present.
            Return CType(results(0),ENVELOPE())
        End Function
        
        Public Overloads Sub GetEnvelopeStatusAsync(ByVal GetEnvelopeStatusRequest As GetEnvelopeStatusRequest)
            Me.GetEnvelopeStatusAsync(GetEnvelopeStatusRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetEnvelopeStatusAsync(ByVal GetEnvelopeStatusRequest As GetEnvelopeStatusRequest, ByVal userState As Object)
            If (Me.GetEnvelopeStatusOperationCompleted Is Nothing) Then
                Me.GetEnvelopeStatusOperationCompleted = AddressOf Me.OnGetEnvelopeStatusOperationCompleted
            End If
            Me.InvokeAsync("GetEnvelopeStatus", New Object() {GetEnvelopeStatusRequest}, Me.GetEnvelopeStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEnvelopeStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEnvelopeStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEnvelopeStatusCompleted(Me, New GetEnvelopeStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike every other operation here, the request and reply elements use an XML namespace
        ''' different from the binding's. The request element takes its name from the
        ''' getAppRespRequest parameter, the reply element is getAppRespResponse, and Invoke still
        ''' uses the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function getApplicationResponse(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://gib.gov.tr/vedop3/eFatura")> ByVal getAppRespRequest As getAppRespRequestType) As <System.Xml.Serialization.XmlElementAttribute("getAppRespResponse", [Namespace]:="http://gib.gov.tr/vedop3/eFatura")> getAppRespResponseType
            ' The operation name keeps its lower-case first letter, and Invoke needs it to match
            ' the method name exactly.
            Dim results() As Object = Me.Invoke("getApplicationResponse", New Object() {getAppRespRequest})
            Return CType(results(0),getAppRespResponseType)
        End Function
        
        Public Overloads Sub getApplicationResponseAsync(ByVal getAppRespRequest As getAppRespRequestType)
            Me.getApplicationResponseAsync(getAppRespRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getApplicationResponse in the background; the result comes through
        ''' getApplicationResponseCompleted.
        ''' </summary>
        Public Overloads Sub getApplicationResponseAsync(ByVal getAppRespRequest As getAppRespRequestType, ByVal userState As Object)
            If (Me.getApplicationResponseOperationCompleted Is Nothing) Then
                ' The handler name keeps the lower-case g, so this AddressOf must name
                ' OngetApplicationResponseOperationCompleted exactly.
                Me.getApplicationResponseOperationCompleted = AddressOf Me.OngetApplicationResponseOperationCompleted
            End If
            Me.InvokeAsync("getApplicationResponse", New Object() {getAppRespRequest}, Me.getApplicationResponseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getApplicationResponseCompleted only when a handler is attached, in the same way
        ''' as the other operations.
        ''' </summary>
        Private Sub OngetApplicationResponseOperationCompleted(ByVal arg As Object)
            If (Not (Me.getApplicationResponseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getApplicationResponseCompleted(Me, New getApplicationResponseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an INVOICE array read from the GetInvoiceWithTypeResponse element, with items
        ''' named after the type and unqualified.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetInvoiceWithType(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetInvoiceWithTypeRequest As GetInvoiceWithTypeRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetInvoiceWithTypeResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl"), System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> INVOICE()
            Dim results() As Object = Me.Invoke("GetInvoiceWithType", New Object() {GetInvoiceWithTypeRequest})
            Return CType(results(0),INVOICE())
        End Function
        
        Public Overloads Sub GetInvoiceWithTypeAsync(ByVal GetInvoiceWithTypeRequest As GetInvoiceWithTypeRequest)
            Me.GetInvoiceWithTypeAsync(GetInvoiceWithTypeRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The INVOICE array reaches GetInvoiceWithTypeCompleted handlers through the event
        ''' arguments.
        ''' </summary>
        Public Overloads Sub GetInvoiceWithTypeAsync(ByVal GetInvoiceWithTypeRequest As GetInvoiceWithTypeRequest, ByVal userState As Object)
            If (Me.GetInvoiceWithTypeOperationCompleted Is Nothing) Then
                Me.GetInvoiceWithTypeOperationCompleted = AddressOf Me.OnGetInvoiceWithTypeOperationCompleted
            End If
            Me.InvokeAsync("GetInvoiceWithType", New Object() {GetInvoiceWithTypeRequest}, Me.GetInvoiceWithTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoiceWithTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoiceWithTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoiceWithTypeCompleted(Me, New GetInvoiceWithTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetInvoiceCountRequest is the body element and the GetInvoiceCountResponse element is
        ''' returned whole.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetInvoiceCount(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetInvoiceCountRequest As GetInvoiceCountRequest) As <System.Xml.Serialization.XmlElementAttribute("GetInvoiceCountResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> GetInvoiceCountResponse
            Dim results() As Object = Me.Invoke("GetInvoiceCount", New Object() {GetInvoiceCountRequest})
            Return CType(results(0),GetInvoiceCountResponse)
        End Function
        
        Public Overloads Sub GetInvoiceCountAsync(ByVal GetInvoiceCountRequest As GetInvoiceCountRequest)
            Me.GetInvoiceCountAsync(GetInvoiceCountRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async counterpart; the reply arrives through GetInvoiceCountCompleted.
        ''' </summary>
        Public Overloads Sub GetInvoiceCountAsync(ByVal GetInvoiceCountRequest As GetInvoiceCountRequest, ByVal userState As Object)
            If (Me.GetInvoiceCountOperationCompleted Is Nothing) Then
                Me.GetInvoiceCountOperationCompleted = AddressOf Me.OnGetInvoiceCountOperationCompleted
            End If
            Me.InvokeAsync("GetInvoiceCount", New Object() {GetInvoiceCountRequest}, Me.GetInvoiceCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoiceCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoiceCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoiceCountCompleted(Me, New GetInvoiceCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CancelDraftInvoiceRequest is sent bare and CancelDraftInvoiceResponse comes back as one
        ''' object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelDraftInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal CancelDraftInvoiceRequest As CancelDraftInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelDraftInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> CancelDraftInvoiceResponse
            Dim results() As Object = Me.Invoke("CancelDraftInvoice", New Object() {CancelDraftInvoiceRequest})
            Return CType(results(0),CancelDraftInvoiceResponse)
        End Function
        
        Public Overloads Sub CancelDraftInvoiceAsync(ByVal CancelDraftInvoiceRequest As CancelDraftInvoiceRequest)
            Me.CancelDraftInvoiceAsync(CancelDraftInvoiceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' This is the last operation pair; as with the others, its callback field is created once
        ''' and then reused.
        ''' </summary>
        Public Overloads Sub CancelDraftInvoiceAsync(ByVal CancelDraftInvoiceRequest As CancelDraftInvoiceRequest, ByVal userState As Object)
            If (Me.CancelDraftInvoiceOperationCompleted Is Nothing) Then
                Me.CancelDraftInvoiceOperationCompleted = AddressOf Me.OnCancelDraftInvoiceOperationCompleted
            End If
            Me.InvokeAsync("CancelDraftInvoice", New Object() {CancelDraftInvoiceRequest}, Me.CancelDraftInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelDraftInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelDraftInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelDraftInvoiceCompleted(Me, New CancelDraftInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards userState unchanged to the base class, which cancels only a pending call
        ''' started with that same object through one of the Async overloads.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at localhost on a port of 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False for Nothing and String.Empty before parsing, since New Uri would throw
            ' for them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string throws UriFormatException here, and the exception
            ' propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
