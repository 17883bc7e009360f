' Acts as a SOAP client for an authentication service that exposes five operations (Login, Logout,
' GetGibUserList, CheckUser and GetUserAuthorization), each offered as a blocking call and as an
' event-based asynchronous call. The endpoint comes from application settings at construction. The
' Url and UseDefaultCredentials properties share a flag so that Windows credentials switched on
' automatically for a local endpoint are switched off again when the URL moves elsewhere, unless
' the caller set them. Every request class derives from REQUEST, whose REQUEST_HEADERType object
' travels with each request. A caller fills the request and its header, sends it, and reads the
' matching response object.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace izibiz_login
    
    ''' <summary>
    ''' The XmlInclude list tells the serializer about the derived request and helper types in
    ''' advance, so a subtype instance can be written where its base type is declared. Dropping an
    ''' entry makes serializing that subtype fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AuthenticationPortBinding", [Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(REQUEST_INFOType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PARTINFO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LOV_VALUEType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(REQUEST))>  _
    Public Class AuthenticationWS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation's callback delegate is created on that operation's first asynchronous
        ''' call and then reused. This keeps one delegate per operation, so completions never cross
        ''' into another operation's event.
        ''' </summary>
        Private LoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogoutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGibUserListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserAuthorizationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor turned default credentials on by itself for a local
        ''' endpoint. A non-local starting URL, or any assignment through UseDefaultCredentials,
        ''' makes it True, which stops the Url setter from undoing the caller's choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint address is read once from application settings, so a later change to
            ' the setting does not affect an existing instance, though Url can still be
            ' reassigned.
            Me.Url = My.MySettings.Default.JetPosMn_izibiz_login_AuthenticationWS
            ' For a local endpoint (host localhost, port 1024 or above), Windows credentials are
            ' turned on and marked as automatic, so the Url setter may switch them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint leaves credentials at the base default and marks the choice
                ' as explicit, so later URL changes never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared with Shadows rather than Overrides, so this logic only runs when Url is reached
        ''' through this class. Assigning Url through a base-typed reference skips the credential
        ''' reset.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when three things hold: the current URL is local,
                ' credentials were set automatically, and the new URL is not local. For example,
                ' moving from localhost port 8080 to a remote host resets them, while moving to
                ' localhost port 9000 keeps them. The old URL is tested before the assignment
                ' below, so these steps must stay in this order. A malformed new value throws here
                ' only when the first two checks pass, and Url is then left unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to MyBase directly so the flag stays False, because going through the
                    ' shadowing property would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also declared with Shadows. Any assignment here, even of the current value, marks the
        ''' choice as explicit, so the Url setter will never reset it afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event LoginCompleted As LoginCompletedEventHandler
        
        '''<remarks/>
        Public Event LogoutCompleted As LogoutCompletedEventHandler
        
        '''<remarks/>
        Public Event GetGibUserListCompleted As GetGibUserListCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckUserCompleted As CheckUserCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUserAuthorizationCompleted As GetUserAuthorizationCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Login(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal LoginRequest As LoginRequest) As <System.Xml.Serialization.XmlElementAttribute("LoginResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> LoginResponse
            ' Blocks until the reply arrives. Invoke writes the request object itself as the SOAP
            ' body (bare, literal style) and throws a SoapException for a service fault or a
            ' WebException for a transport failure, so nothing is returned in those cases.
            Dim results() As Object = Me.Invoke("Login", New Object() {LoginRequest})
            ' Slot 0 holds the deserialized return value, and the cast yields Nothing if that slot
            ' is Nothing.
            Return CType(results(0),LoginResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoginAsync(ByVal LoginRequest As LoginRequest)
            ' Passes Nothing as user state, so handlers cannot tell overlapping Login calls apart
            ' by UserState. The two-argument overload is needed for that, and for CancelAsync.
            Me.LoginAsync(LoginRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoginAsync(ByVal LoginRequest As LoginRequest, ByVal userState As Object)
            ' The callback is created lazily and then kept in the field for later calls.
            If (Me.LoginOperationCompleted Is Nothing) Then
                Me.LoginOperationCompleted = AddressOf Me.OnLoginOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context, so the completion
            ' callback runs on that context, for example a form's UI thread. userState comes back
            ' unchanged in the event and also identifies the call for CancelAsync. A second call
            ' with the same non-Nothing userState while the first is still pending is rejected.
            Me.InvokeAsync("Login", New Object() {LoginRequest}, Me.LoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoginOperationCompleted(ByVal arg As Object)
            ' LoginCompletedEvent is the hidden backing field Visual Basic creates for the event.
            ' When no handler is attached, the outcome is dropped silently, including any error.
            If (Not (Me.LoginCompletedEvent) Is Nothing) Then
                ' The callback argument is cast to the base protocol's InvokeCompletedEventArgs,
                ' whose four parts are repackaged into the typed arguments below.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive LoginCompletedEventArgs, whose Result throws if Error is set or
                ' the call was cancelled.
                RaiseEvent LoginCompleted(Me, New LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Logout(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal LogoutRequest As LogoutRequest) As <System.Xml.Serialization.XmlElementAttribute("LogoutResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> LogoutResponse
            ' Same blocking round trip as Login. A fault surfaces as an exception, never as a
            ' LogoutResponse.
            Dim results() As Object = Me.Invoke("Logout", New Object() {LogoutRequest})
            Return CType(results(0),LogoutResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LogoutAsync(ByVal LogoutRequest As LogoutRequest)
            Me.LogoutAsync(LogoutRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LogoutAsync(ByVal LogoutRequest As LogoutRequest, ByVal userState As Object)
            If (Me.LogoutOperationCompleted Is Nothing) Then
                Me.LogoutOperationCompleted = AddressOf Me.OnLogoutOperationCompleted
            End If
            ' Uses its own cached callback, so only LogoutCompleted is raised for this call.
            Me.InvokeAsync("Logout", New Object() {LogoutRequest}, Me.LogoutOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogoutOperationCompleted(ByVal arg As Object)
            ' A Logout completion with no handler attached is discarded, so handlers must be
            ' attached before calling LogoutAsync.
            If (Not (Me.LogoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogoutCompleted(Me, New LogoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetGibUserList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetGibUserListRequest As GetGibUserListRequest) As <System.Xml.Serialization.XmlElementAttribute("GetGibUserListResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> GetGibUserListResponse
            ' The whole reply is read and deserialized before this returns, so a large response is
            ' held in memory all at once.
            Dim results() As Object = Me.Invoke("GetGibUserList", New Object() {GetGibUserListRequest})
            Return CType(results(0),GetGibUserListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetGibUserListAsync(ByVal GetGibUserListRequest As GetGibUserListRequest)
            Me.GetGibUserListAsync(GetGibUserListRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetGibUserListAsync(ByVal GetGibUserListRequest As GetGibUserListRequest, ByVal userState As Object)
            If (Me.GetGibUserListOperationCompleted Is Nothing) Then
                Me.GetGibUserListOperationCompleted = AddressOf Me.OnGetGibUserListOperationCompleted
            End If
            ' Same asynchronous dispatch as Login. userState must be unique among pending calls
            ' when it is not Nothing.
            Me.InvokeAsync("GetGibUserList", New Object() {GetGibUserListRequest}, Me.GetGibUserListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGibUserListOperationCompleted(ByVal arg As Object)
            ' Completions with no handler are lost, so GetGibUserListCompleted must be subscribed
            ' before the asynchronous call.
            If (Not (Me.GetGibUserListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGibUserListCompleted(Me, New GetGibUserListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CheckUser(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal CheckUserRequest As CheckUserRequest) As <System.Xml.Serialization.XmlElementAttribute("CheckUserResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> CheckUserResponse
            ' Same blocking pattern, and the result is whatever CheckUserResponse object the
            ' service returned in slot 0.
            Dim results() As Object = Me.Invoke("CheckUser", New Object() {CheckUserRequest})
            Return CType(results(0),CheckUserResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckUserAsync(ByVal CheckUserRequest As CheckUserRequest)
            Me.CheckUserAsync(CheckUserRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckUserAsync(ByVal CheckUserRequest As CheckUserRequest, ByVal userState As Object)
            If (Me.CheckUserOperationCompleted Is Nothing) Then
                Me.CheckUserOperationCompleted = AddressOf Me.OnCheckUserOperationCompleted
            End If
            ' Starts the call and returns at once, and the outcome arrives only through
            ' CheckUserCompleted.
            Me.InvokeAsync("CheckUser", New Object() {CheckUserRequest}, Me.CheckUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome in CheckUserCompletedEventArgs, whose Result rethrows a
                ' recorded error.
                RaiseEvent CheckUserCompleted(Me, New CheckUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetUserAuthorization(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")> ByVal GetUserAuthorizationRequest As GetUserAuthorizationRequest) As <System.Xml.Serialization.XmlElementAttribute("GetUserAuthorizationResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl")> GetUserAuthorizationResponse
            ' Same blocking pattern for the authorization query, which throws on fault or
            ' transport failure.
            Dim results() As Object = Me.Invoke("GetUserAuthorization", New Object() {GetUserAuthorizationRequest})
            Return CType(results(0),GetUserAuthorizationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUserAuthorizationAsync(ByVal GetUserAuthorizationRequest As GetUserAuthorizationRequest)
            Me.GetUserAuthorizationAsync(GetUserAuthorizationRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUserAuthorizationAsync(ByVal GetUserAuthorizationRequest As GetUserAuthorizationRequest, ByVal userState As Object)
            If (Me.GetUserAuthorizationOperationCompleted Is Nothing) Then
                Me.GetUserAuthorizationOperationCompleted = AddressOf Me.OnGetUserAuthorizationOperationCompleted
            End If
            ' Started on the caller's context, so GetUserAuthorizationCompleted is raised back on
            ' that same context.
            Me.InvokeAsync("GetUserAuthorization", New Object() {GetUserAuthorizationRequest}, Me.GetUserAuthorizationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserAuthorizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserAuthorizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should test Error and Cancelled before reading Result, which throws in
                ' both cases.
                RaiseEvent GetUserAuthorizationCompleted(Me, New GetUserAuthorizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base method only to expose it. It cancels the pending call registered
            ' under userState, after which the matching completed event reports Cancelled and its
            ' Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for a URL whose host is localhost, in any letter case, and whose port
        ''' is 1024 or higher. Both the constructor and the Url setter use it to decide on default
        ''' credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty reference counts as not local, and the check also avoids
            ' building a Uri from it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this throw UriFormatException, which escapes from
            ' the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl"),  _
     System.Serializable()>  _
    Public Class LoginRequest
        Inherits REQUEST
        
        ''' <summary>
        ''' LoginRequest adds two unqualified elements, USER_NAME and PASSWORD, after the header it
        ''' inherits from REQUEST. Either one is left out of the XML when it is Nothing.
        ''' </summary>
        Private uSER_NAMEField As String
        
        Private pASSWORDField As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property USER_NAME() As String
            Get
                Return Me.uSER_NAMEField
            End Get
            Set
                Me.uSER_NAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PASSWORD() As String
            Get
                Return Me.pASSWORDField
            End Get
            Set
                Me.pASSWORDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CheckUserRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetUserAuthorizationRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetGibUserListRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LogoutRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LoginRequest)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity"),  _
     System.Serializable()>  _
    Public Class REQUEST
        
        ''' <summary>
        ''' Every request type in the XmlInclude list inherits this header, so it is filled once per
        ''' request. When it is Nothing, the header element is omitted entirely.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity"),  _
     System.Serializable()>  _
    Public Class REQUEST_HEADERType
        
        ''' <summary>
        ''' String members map to elements that are left out when Nothing. The token data type marks
        ''' them as schema tokens, which should not hold line breaks, tabs, or leading, trailing or
        ''' doubled spaces.
        ''' </summary>
        Private sESSION_IDField As String
        
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' Value types such as Long and Date cannot be Nothing, so each has a companion Specified
        ''' flag, and the serializer writes the element only when that flag is True. For example,
        ''' setting INTL_TXN_ID to 42 without setting INTL_TXN_IDSpecified to True sends no element
        ''' at all.
        ''' </summary>
        Private iNTL_TXN_IDField As Long
        
        Private iNTL_TXN_IDFieldSpecified As Boolean
        
        Private iNTL_PARENT_TXN_IDField As Long
        
        Private iNTL_PARENT_TXN_IDFieldSpecified As Boolean
        
        ''' <summary>
        ''' ACTION_DATE defaults to Date.MinValue. Like the transaction IDs, it is sent only when
        ''' ACTION_DATESpecified is True.
        ''' </summary>
        Private aCTION_DATEField As Date
        
        Private aCTION_DATEFieldSpecified As Boolean
        
        ''' <summary>
        ''' A nested object, written as its own element and omitted when Nothing.
        ''' </summary>
        Private cHANGE_INFOField As CHANGE_INFOType
        
        Private rEASONField As String
        
        Private aPPLICATION_NAMEField As String
        
        Private hOSTNAMEField As String
        
        Private cHANNEL_NAMEField As String
        
        Private sIMULATION_FLAGField As String
        
        Private cOMPRESSEDField As String
        
        ''' <summary>
        ''' Each item is written as its own ATTRIBUTES element directly inside the header, with no
        ''' wrapping element, so Nothing or an empty array sends none.
        ''' </summary>
        Private aTTRIBUTESField() As ATTRIBUTESTYPE
        
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SESSION_ID() As String
            Get
                Return Me.sESSION_IDField
            End Get
            Set
                Me.sESSION_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CLIENT_TXN_ID() As String
            Get
                Return Me.cLIENT_TXN_IDField
            End Get
            Set
                Me.cLIENT_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_TXN_ID() As Long
            Get
                Return Me.iNTL_TXN_IDField
            End Get
            Set
                Me.iNTL_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property INTL_TXN_IDSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. When a reply is read, the
                ' serializer sets it to True if the element was present.
                Return Me.iNTL_TXN_IDFieldSpecified
            End Get
            Set
                Me.iNTL_TXN_IDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_PARENT_TXN_ID() As Long
            Get
                Return Me.iNTL_PARENT_TXN_IDField
            End Get
            Set
                Me.iNTL_PARENT_TXN_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property INTL_PARENT_TXN_IDSpecified() As Boolean
            Get
                ' Must be set to True alongside INTL_PARENT_TXN_ID, otherwise the parent ID is
                ' never transmitted.
                Return Me.iNTL_PARENT_TXN_IDFieldSpecified
            End Get
            Set
                Me.iNTL_PARENT_TXN_IDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ACTION_DATE() As Date
            Get
                Return Me.aCTION_DATEField
            End Get
            Set
                Me.aCTION_DATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ACTION_DATESpecified() As Boolean
            Get
                ' Without this flag set to True, any date assigned to ACTION_DATE is dropped from
                ' the request.
                Return Me.aCTION_DATEFieldSpecified
            End Get
            Set
                Me.aCTION_DATEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CHANGE_INFO() As CHANGE_INFOType
            Get
                Return Me.cHANGE_INFOField
            End Get
            Set
                Me.cHANGE_INFOField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property REASON() As String
            Get
                Return Me.rEASONField
            End Get
            Set
                Me.rEASONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property APPLICATION_NAME() As String
            Get
                Return Me.aPPLICATION_NAMEField
            End Get
            Set
                Me.aPPLICATION_NAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property HOSTNAME() As String
            Get
                Return Me.hOSTNAMEField
            End Get
            Set
                Me.hOSTNAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CHANNEL_NAME() As String
            Get
                Return Me.cHANNEL_NAMEField
            End Get
            Set
                Me.cHANNEL_NAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SIMULATION_FLAG() As String
            Get
                ' The client enforces no fixed set of values for SIMULATION_FLAG or COMPRESSED,
                ' and any string is sent as given.
                Return Me.sIMULATION_FLAGField
            End Get
            Set
                Me.sIMULATION_FLAGField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property COMPRESSED() As String
            Get
                Return Me.cOMPRESSEDField
            End Get
            Set
                Me.cOMPRESSEDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ATTRIBUTES", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ATTRIBUTES() As ATTRIBUTESTYPE()
            Get
                ' The getter hands back the stored array itself, so element changes made after
                ' assignment appear in the next request.
                Return Me.aTTRIBUTESField
            End Get
            Set
                Me.aTTRIBUTESField = value
            End Set
        End Property
    End Class
    
End Namespace
