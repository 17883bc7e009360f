' Acts as a SOAP client for a remote archive service, exposing twenty operations that each come as
' a blocking function, a pair of Async overloads and a private completion handler. A blocking call
' hands its single request object to the inherited Invoke. Invoke serializes the object as the
' bare body element, posts it to Url and returns the deserialized response as element 0 of an
' object array. An Async call creates its SendOrPostCallback on first use and passes it to
' InvokeAsync with the caller's userState. That callback later raises the matching Completed event
' with the results, error, cancel flag and the same userState. The endpoint comes from an
' application setting, and the shadowing Url and UseDefaultCredentials properties share one flag,
' so credentials switched on automatically for a local endpoint are switched off again when the
' URL moves elsewhere, unless a caller chose them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace izibiz_earsiv
    
    ''' <summary>
    ''' The XmlInclude list registers these types with the XML serializer for the whole proxy, so
    ''' each of them can be written and read with an xsi:type marker wherever one of its base types
    ''' is declared in a message. A type left off this list cannot be serialized in a position
    ''' declared as one of its base types. The binding attribute names the port binding and the
    ''' archive namespace that the operations below are described against.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EFaturaArchivePortBinding", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SPUserNoticeType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QualifyingPropertiesReferenceType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QualifyingPropertiesType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericTimeStampType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(baslikType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(faturaIptalType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(faturaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(REQUEST_INFOType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ENTITYBaseType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FIND_KEYType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SEARCH_RESULTType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SEARCH_KEYType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LOV_VALUEType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AMOUNTType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationDataType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SignaturePropertiesType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ManifestType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestFaultType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OIBOperation))>  _
    Public Class EFaturaArchive
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion delegate for WriteToArchiveAsync, and the nineteen fields below
        ''' follow the same rule for their operations. Each is Nothing until the first Async call of
        ''' that operation, then holds one delegate bound to the matching private handler. That
        ''' delegate is reused for every later call on this instance, so no delegate is allocated
        ''' per call.
        ''' </summary>
        Private WriteToArchiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReadFromArchiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CopyToArchiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ArchiveGenericDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericReadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WriteToArchiveExtendedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ArchiveGetInvoiceInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReadEArchiveReportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelEArchiveInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEArchiveReportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEArchiveInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEArchiveInvoiceStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelEDefterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGenericArchiveByPeriodOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGenericArchiveStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEmailEarchiveInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendSmsEarchiveInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEArchiveInvoiceListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MarkEArchiveInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EArchiveInvoiceCountOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials reflects a decision the Url setter must respect.
        ''' False means the constructor switched credentials on only because the endpoint was local,
        ''' which lets a later move to a remote URL switch them off again. True freezes the
        ''' credential setting against any later URL change.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Both branches assign the flag, so after construction it is False only when the
        ''' configured URL passed the localhost test.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigned through the shadowing setter, which compares the previous base URL with
            ' this one before storing it. A setting that is not an absolute URI makes the check on
            ' the next line throw UriFormatException, so construction fails instead of yielding a
            ' proxy with an unusable address. A setting of Nothing skips the parse and takes the
            ' second branch.
            Me.Url = My.MySettings.Default.JetPosMn_izibiz_earsiv_EFaturaArchive
            ' Example: a localhost address on port 8080 passes, since 8080 is at least 1024 and
            ' the host matches, so the first branch runs. The same host on the default HTTP port
            ' 80 fails the test and takes the second branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Runs through the shadowing UseDefaultCredentials setter, which also sets the
                ' flag to True. The next line must come after this one to put the flag back to
                ' False; otherwise a later switch to a remote URL would keep sending default
                ' credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, credentials stay as the base class has them. Marking
                ' them explicit makes every later Url change leave them alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides the base property, so only code holding this class's type
        ''' runs the credential check. An assignment made through a SoapHttpClientProtocol reference
        ''' bypasses it and leaves the flag untouched.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are turned off only when all three conditions hold: the current URL
                ' is local, the flag says the constructor rather than a caller chose the setting,
                ' and the new URL is not local. AndAlso short-circuits left to right, so the new
                ' value is parsed, and can throw UriFormatException, only when the first two
                ' conditions are true. Example: after construction with a localhost URL on port
                ' 8080, assigning a remote host turns credentials off, while assigning localhost
                ' on port 9000 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to the base property directly so the shadowing setter does not mark
                    ' the flag True. If Url later moves back to a local address, credentials are
                    ' not switched on again, because nothing in this setter ever enables them.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored last, so the check above compares the outgoing base URL with the incoming
                ' value. Swapping the order would make both sides of the test read the new URL.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment made through this type counts as the
        ''' caller's own choice, even one that repeats the current value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' After this, the Url setter never changes credentials for this instance. The
                ' constructor's local branch relies on resetting the flag right after its own call
                ' to this setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each of the twenty Completed events below is raised only by its matching private
        ''' handler, after the base class calls the cached delegate. That call is posted through the
        ''' synchronization context that was current when the Async method ran, so handlers attached
        ''' from a UI thread run back on that thread.
        ''' </summary>
        Public Event WriteToArchiveCompleted As WriteToArchiveCompletedEventHandler
        
        Public Event ReadFromArchiveCompleted As ReadFromArchiveCompletedEventHandler
        
        Public Event CopyToArchiveCompleted As CopyToArchiveCompletedEventHandler
        
        Public Event ArchiveGenericDocumentCompleted As ArchiveGenericDocumentCompletedEventHandler
        
        Public Event GenericReadCompleted As GenericReadCompletedEventHandler
        
        Public Event WriteToArchiveExtendedCompleted As WriteToArchiveExtendedCompletedEventHandler
        
        Public Event ArchiveGetInvoiceInfoCompleted As ArchiveGetInvoiceInfoCompletedEventHandler
        
        Public Event ReadEArchiveReportCompleted As ReadEArchiveReportCompletedEventHandler
        
        Public Event CancelEArchiveInvoiceCompleted As CancelEArchiveInvoiceCompletedEventHandler
        
        Public Event GetEArchiveReportCompleted As GetEArchiveReportCompletedEventHandler
        
        Public Event GetEArchiveInvoiceCompleted As GetEArchiveInvoiceCompletedEventHandler
        
        Public Event GetEArchiveInvoiceStatusCompleted As GetEArchiveInvoiceStatusCompletedEventHandler
        
        Public Event CancelEDefterCompleted As CancelEDefterCompletedEventHandler
        
        Public Event GetGenericArchiveByPeriodCompleted As GetGenericArchiveByPeriodCompletedEventHandler
        
        Public Event GetGenericArchiveStatusCompleted As GetGenericArchiveStatusCompletedEventHandler
        
        Public Event GetEmailEarchiveInvoiceCompleted As GetEmailEarchiveInvoiceCompletedEventHandler
        
        Public Event SendSmsEarchiveInvoiceCompleted As SendSmsEarchiveInvoiceCompletedEventHandler
        
        Public Event GetEArchiveInvoiceListCompleted As GetEArchiveInvoiceListCompletedEventHandler
        
        Public Event MarkEArchiveInvoiceCompleted As MarkEArchiveInvoiceCompletedEventHandler
        
        Public Event EArchiveInvoiceCountCompleted As EArchiveInvoiceCountCompletedEventHandler
        
        ''' <summary>
        ''' Literal use with Bare parameter style means the request object is serialized as the
        ''' whole SOAP body element, with no wrapper element named after the method. The response
        ''' body element is deserialized straight into the return type. The call holds the thread
        ''' until the reply arrives or the inherited Timeout elapses. A SOAP fault reply surfaces as
        ''' a SoapException and a transport failure as a WebException.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WriteToArchive(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal ArchiveInvoiceWriteRequest As ArchiveInvoiceWriteRequest) As <System.Xml.Serialization.XmlElementAttribute("ArchiveInvoiceWriteResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ArchiveInvoiceWriteResponse
            ' Invoke finds this method's serialization metadata by the name string, so the string
            ' must equal the name of the method carrying the SoapDocumentMethod attribute.
            ' Renaming one without the other makes Invoke throw. The array carries the single
            ' request in parameter order.
            Dim results() As Object = Me.Invoke("WriteToArchive", New Object() {ArchiveInvoiceWriteRequest})
            ' With Bare style and one return element, the response sits at index 0 of the result
            ' array. A Nothing element passes through CType as Nothing rather than raising an
            ' error.
            Return CType(results(0),ArchiveInvoiceWriteResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the Completed handler cannot tell this call apart from
        ''' another one started the same way.
        ''' </summary>
        Public Overloads Sub WriteToArchiveAsync(ByVal ArchiveInvoiceWriteRequest As ArchiveInvoiceWriteRequest)
            Me.WriteToArchiveAsync(ArchiveInvoiceWriteRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the completion delegate only while the field is still Nothing, then hands the
        ''' request, delegate and userState to InvokeAsync, which returns without waiting. A fault
        ''' or transport error reaches the caller only through WriteToArchiveCompleted, not as an
        ''' exception from this method.
        ''' </summary>
        Public Overloads Sub WriteToArchiveAsync(ByVal ArchiveInvoiceWriteRequest As ArchiveInvoiceWriteRequest, ByVal userState As Object)
            If (Me.WriteToArchiveOperationCompleted Is Nothing) Then
                Me.WriteToArchiveOperationCompleted = AddressOf Me.OnWriteToArchiveOperationCompleted
            End If
            Me.InvokeAsync("WriteToArchive", New Object() {ArchiveInvoiceWriteRequest}, Me.WriteToArchiveOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The test reads the field that VB declares implicitly for the event, which is Nothing
        ''' while no handler is attached. With no subscriber, the result is dropped without building
        ''' event arguments.
        ''' </summary>
        Private Sub OnWriteToArchiveOperationCompleted(ByVal arg As Object)
            If (Not (Me.WriteToArchiveCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs typed as Object. The cast
                ' exposes its Results array, Error, Cancelled flag and the userState supplied to
                ' the Async call, and the next line hands all four to the typed arguments.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WriteToArchiveCompleted(Me, New WriteToArchiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter's XmlElement attribute sets a namespace but no name, so the request body
        ''' element takes the parameter name, ArchiveInvoiceReadRequest. Renaming the parameter
        ''' changes the element sent on the wire. The return attribute fixes the expected response
        ''' element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReadFromArchive(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal ArchiveInvoiceReadRequest As ArchiveInvoiceReadRequest) As <System.Xml.Serialization.XmlElementAttribute("ArchiveInvoiceReadResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ArchiveInvoiceReadResponse
            Dim results() As Object = Me.Invoke("ReadFromArchive", New Object() {ArchiveInvoiceReadRequest})
            Return CType(results(0),ArchiveInvoiceReadResponse)
        End Function
        
        Public Overloads Sub ReadFromArchiveAsync(ByVal ArchiveInvoiceReadRequest As ArchiveInvoiceReadRequest)
            Me.ReadFromArchiveAsync(ArchiveInvoiceReadRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here comes back unchanged as the event arguments' UserState. That is
        ''' how a handler matches a result to its request when several reads are outstanding.
        ''' </summary>
        Public Overloads Sub ReadFromArchiveAsync(ByVal ArchiveInvoiceReadRequest As ArchiveInvoiceReadRequest, ByVal userState As Object)
            If (Me.ReadFromArchiveOperationCompleted Is Nothing) Then
                Me.ReadFromArchiveOperationCompleted = AddressOf Me.OnReadFromArchiveOperationCompleted
            End If
            Me.InvokeAsync("ReadFromArchive", New Object() {ArchiveInvoiceReadRequest}, Me.ReadFromArchiveOperationCompleted, userState)
        End Sub
        
        Private Sub OnReadFromArchiveOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadFromArchiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReadFromArchiveCompleted(Me, New ReadFromArchiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request goes out as the ArchiveInvoiceCopyRequest element, and the reply is read as
        ''' ArchiveInvoiceCopyResponse in the archive namespace. A reply element with another name
        ''' or namespace does not match this return declaration.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CopyToArchive(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal ArchiveInvoiceCopyRequest As ArchiveInvoiceCopyRequest) As <System.Xml.Serialization.XmlElementAttribute("ArchiveInvoiceCopyResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ArchiveInvoiceCopyResponse
            Dim results() As Object = Me.Invoke("CopyToArchive", New Object() {ArchiveInvoiceCopyRequest})
            Return CType(results(0),ArchiveInvoiceCopyResponse)
        End Function
        
        Public Overloads Sub CopyToArchiveAsync(ByVal ArchiveInvoiceCopyRequest As ArchiveInvoiceCopyRequest)
            Me.CopyToArchiveAsync(ArchiveInvoiceCopyRequest, Nothing)
        End Sub
        
        Public Overloads Sub CopyToArchiveAsync(ByVal ArchiveInvoiceCopyRequest As ArchiveInvoiceCopyRequest, ByVal userState As Object)
            If (Me.CopyToArchiveOperationCompleted Is Nothing) Then
                Me.CopyToArchiveOperationCompleted = AddressOf Me.OnCopyToArchiveOperationCompleted
            End If
            ' The object array must hold exactly one element, matching the one bare parameter of
            ' CopyToArchive, because InvokeAsync serializes it against that method's parameter
            ' list.
            Me.InvokeAsync("CopyToArchive", New Object() {ArchiveInvoiceCopyRequest}, Me.CopyToArchiveOperationCompleted, userState)
        End Sub
        
        Private Sub OnCopyToArchiveOperationCompleted(ByVal arg As Object)
            If (Not (Me.CopyToArchiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CopyToArchiveCompleted(Me, New CopyToArchiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A blocking call made from a UI thread freezes that thread for the whole round trip.
        ''' ArchiveGenericDocumentAsync keeps the thread free and reports through
        ''' ArchiveGenericDocumentCompleted instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ArchiveGenericDocument(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal ArchiveGenericDocumentRequest As ArchiveGenericDocumentRequest) As <System.Xml.Serialization.XmlElementAttribute("ArchiveGenericDocumentResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ArchiveGenericDocumentResponse
            Dim results() As Object = Me.Invoke("ArchiveGenericDocument", New Object() {ArchiveGenericDocumentRequest})
            Return CType(results(0),ArchiveGenericDocumentResponse)
        End Function
        
        Public Overloads Sub ArchiveGenericDocumentAsync(ByVal ArchiveGenericDocumentRequest As ArchiveGenericDocumentRequest)
            Me.ArchiveGenericDocumentAsync(ArchiveGenericDocumentRequest, Nothing)
        End Sub
        
        Public Overloads Sub ArchiveGenericDocumentAsync(ByVal ArchiveGenericDocumentRequest As ArchiveGenericDocumentRequest, ByVal userState As Object)
            If (Me.ArchiveGenericDocumentOperationCompleted Is Nothing) Then
                Me.ArchiveGenericDocumentOperationCompleted = AddressOf Me.OnArchiveGenericDocumentOperationCompleted
            End If
            Me.InvokeAsync("ArchiveGenericDocument", New Object() {ArchiveGenericDocumentRequest}, Me.ArchiveGenericDocumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' If no handler is attached when the call completes, the outcome is discarded, including
        ''' any error. Attach the handler before calling the Async overload to be sure of seeing it.
        ''' </summary>
        Private Sub OnArchiveGenericDocumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.ArchiveGenericDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ArchiveGenericDocumentCompleted(Me, New ArchiveGenericDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The namespace on the parameter attribute must agree with the return attribute and the
        ''' class binding. Every operation in this class uses the same archive namespace for both
        ''' request and response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GenericRead(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GenericReadRequest As GenericReadRequest) As <System.Xml.Serialization.XmlElementAttribute("GenericReadResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GenericReadResponse
            Dim results() As Object = Me.Invoke("GenericRead", New Object() {GenericReadRequest})
            Return CType(results(0),GenericReadResponse)
        End Function
        
        Public Overloads Sub GenericReadAsync(ByVal GenericReadRequest As GenericReadRequest)
            Me.GenericReadAsync(GenericReadRequest, Nothing)
        End Sub
        
        Public Overloads Sub GenericReadAsync(ByVal GenericReadRequest As GenericReadRequest, ByVal userState As Object)
            If (Me.GenericReadOperationCompleted Is Nothing) Then
                Me.GenericReadOperationCompleted = AddressOf Me.OnGenericReadOperationCompleted
            End If
            ' The operation name string here must stay equal to GenericRead, the method whose
            ' attributes describe the message, just as in the blocking call.
            Me.InvokeAsync("GenericRead", New Object() {GenericReadRequest}, Me.GenericReadOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericReadOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericReadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenericReadCompleted(Me, New GenericReadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request and response use their own ArchiveInvoiceExtended types, so the wire element
        ''' names differ from the method name. Those names come from the parameter name and the
        ''' return attribute, not from WriteToArchiveExtended.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WriteToArchiveExtended(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal ArchiveInvoiceExtendedRequest As ArchiveInvoiceExtendedRequest) As <System.Xml.Serialization.XmlElementAttribute("ArchiveInvoiceExtendedResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ArchiveInvoiceExtendedResponse
            Dim results() As Object = Me.Invoke("WriteToArchiveExtended", New Object() {ArchiveInvoiceExtendedRequest})
            Return CType(results(0),ArchiveInvoiceExtendedResponse)
        End Function
        
        Public Overloads Sub WriteToArchiveExtendedAsync(ByVal ArchiveInvoiceExtendedRequest As ArchiveInvoiceExtendedRequest)
            Me.WriteToArchiveExtendedAsync(ArchiveInvoiceExtendedRequest, Nothing)
        End Sub
        
        Public Overloads Sub WriteToArchiveExtendedAsync(ByVal ArchiveInvoiceExtendedRequest As ArchiveInvoiceExtendedRequest, ByVal userState As Object)
            If (Me.WriteToArchiveExtendedOperationCompleted Is Nothing) Then
                Me.WriteToArchiveExtendedOperationCompleted = AddressOf Me.OnWriteToArchiveExtendedOperationCompleted
            End If
            Me.InvokeAsync("WriteToArchiveExtended", New Object() {ArchiveInvoiceExtendedRequest}, Me.WriteToArchiveExtendedOperationCompleted, userState)
        End Sub
        
        Private Sub OnWriteToArchiveExtendedOperationCompleted(ByVal arg As Object)
            If (Not (Me.WriteToArchiveExtendedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WriteToArchiveExtendedCompleted(Me, New WriteToArchiveExtendedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each call builds its own HTTP request to the Url current at that moment, so changing Url
        ''' between calls redirects only the later ones.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ArchiveGetInvoiceInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal ArchiveGetInvoiceInfoRequest As ArchiveGetInvoiceInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("ArchiveGetInvoiceInfoResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ArchiveGetInvoiceInfoResponse
            Dim results() As Object = Me.Invoke("ArchiveGetInvoiceInfo", New Object() {ArchiveGetInvoiceInfoRequest})
            Return CType(results(0),ArchiveGetInvoiceInfoResponse)
        End Function
        
        Public Overloads Sub ArchiveGetInvoiceInfoAsync(ByVal ArchiveGetInvoiceInfoRequest As ArchiveGetInvoiceInfoRequest)
            Me.ArchiveGetInvoiceInfoAsync(ArchiveGetInvoiceInfoRequest, Nothing)
        End Sub
        
        Public Overloads Sub ArchiveGetInvoiceInfoAsync(ByVal ArchiveGetInvoiceInfoRequest As ArchiveGetInvoiceInfoRequest, ByVal userState As Object)
            If (Me.ArchiveGetInvoiceInfoOperationCompleted Is Nothing) Then
                Me.ArchiveGetInvoiceInfoOperationCompleted = AddressOf Me.OnArchiveGetInvoiceInfoOperationCompleted
            End If
            Me.InvokeAsync("ArchiveGetInvoiceInfo", New Object() {ArchiveGetInvoiceInfoRequest}, Me.ArchiveGetInvoiceInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnArchiveGetInvoiceInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ArchiveGetInvoiceInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ArchiveGetInvoiceInfoCompleted(Me, New ArchiveGetInvoiceInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The blocking and Async forms both go through the name ReadEArchiveReport and this
        ''' method's attributes. They therefore send the same message and read the same response
        ''' element, differing only in how the result is delivered.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReadEArchiveReport(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal ReadEArchiveReportRequest As ReadEArchiveReportRequest) As <System.Xml.Serialization.XmlElementAttribute("ReadEArchiveReportResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ReadEArchiveReportResponse
            Dim results() As Object = Me.Invoke("ReadEArchiveReport", New Object() {ReadEArchiveReportRequest})
            Return CType(results(0),ReadEArchiveReportResponse)
        End Function
        
        Public Overloads Sub ReadEArchiveReportAsync(ByVal ReadEArchiveReportRequest As ReadEArchiveReportRequest)
            Me.ReadEArchiveReportAsync(ReadEArchiveReportRequest, Nothing)
        End Sub
        
        Public Overloads Sub ReadEArchiveReportAsync(ByVal ReadEArchiveReportRequest As ReadEArchiveReportRequest, ByVal userState As Object)
            If (Me.ReadEArchiveReportOperationCompleted Is Nothing) Then
                Me.ReadEArchiveReportOperationCompleted = AddressOf Me.OnReadEArchiveReportOperationCompleted
            End If
            Me.InvokeAsync("ReadEArchiveReport", New Object() {ReadEArchiveReportRequest}, Me.ReadEArchiveReportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' RaiseEvent calls every attached handler in the order they were attached. An exception
        ''' thrown by a handler propagates out of this method.
        ''' </summary>
        Private Sub OnReadEArchiveReportOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadEArchiveReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReadEArchiveReportCompleted(Me, New ReadEArchiveReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This method adds no checks of its own on the request before passing it to Invoke. Any
        ''' rejection by the service comes back as a SOAP fault, raised here as SoapException.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelEArchiveInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal CancelEArchiveInvoiceRequest As CancelEArchiveInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelEArchiveInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> CancelEArchiveInvoiceResponse
            Dim results() As Object = Me.Invoke("CancelEArchiveInvoice", New Object() {CancelEArchiveInvoiceRequest})
            Return CType(results(0),CancelEArchiveInvoiceResponse)
        End Function
        
        Public Overloads Sub CancelEArchiveInvoiceAsync(ByVal CancelEArchiveInvoiceRequest As CancelEArchiveInvoiceRequest)
            Me.CancelEArchiveInvoiceAsync(CancelEArchiveInvoiceRequest, Nothing)
        End Sub
        
        Public Overloads Sub CancelEArchiveInvoiceAsync(ByVal CancelEArchiveInvoiceRequest As CancelEArchiveInvoiceRequest, ByVal userState As Object)
            If (Me.CancelEArchiveInvoiceOperationCompleted Is Nothing) Then
                Me.CancelEArchiveInvoiceOperationCompleted = AddressOf Me.OnCancelEArchiveInvoiceOperationCompleted
            End If
            Me.InvokeAsync("CancelEArchiveInvoice", New Object() {CancelEArchiveInvoiceRequest}, Me.CancelEArchiveInvoiceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When CancelAsync stops this operation, the base class still completes it through this
        ''' handler, and the event arrives with Cancelled set to True.
        ''' </summary>
        Private Sub OnCancelEArchiveInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelEArchiveInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelEArchiveInvoiceCompleted(Me, New CancelEArchiveInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Url and credentials are read from the instance when the call runs, so one proxy can be
        ''' redirected between calls without creating a new one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetEArchiveReport(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GetEArchiveReportRequest As GetEArchiveReportRequest) As <System.Xml.Serialization.XmlElementAttribute("GetEArchiveReportResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GetEArchiveReportResponse
            Dim results() As Object = Me.Invoke("GetEArchiveReport", New Object() {GetEArchiveReportRequest})
            Return CType(results(0),GetEArchiveReportResponse)
        End Function
        
        Public Overloads Sub GetEArchiveReportAsync(ByVal GetEArchiveReportRequest As GetEArchiveReportRequest)
            Me.GetEArchiveReportAsync(GetEArchiveReportRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetEArchiveReportAsync(ByVal GetEArchiveReportRequest As GetEArchiveReportRequest, ByVal userState As Object)
            If (Me.GetEArchiveReportOperationCompleted Is Nothing) Then
                Me.GetEArchiveReportOperationCompleted = AddressOf Me.OnGetEArchiveReportOperationCompleted
            End If
            Me.InvokeAsync("GetEArchiveReport", New Object() {GetEArchiveReportRequest}, Me.GetEArchiveReportOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEArchiveReportOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEArchiveReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEArchiveReportCompleted(Me, New GetEArchiveReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A service fault arrives as a SoapException whose Detail property holds the fault's
        ''' detail element as XML, which is where any service-specific error content is found.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetEArchiveInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GetEArchiveInvoiceRequest As GetEArchiveInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("GetEArchiveInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GetEArchiveInvoiceResponse
            Dim results() As Object = Me.Invoke("GetEArchiveInvoice", New Object() {GetEArchiveInvoiceRequest})
            Return CType(results(0),GetEArchiveInvoiceResponse)
        End Function
        
        Public Overloads Sub GetEArchiveInvoiceAsync(ByVal GetEArchiveInvoiceRequest As GetEArchiveInvoiceRequest)
            Me.GetEArchiveInvoiceAsync(GetEArchiveInvoiceRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetEArchiveInvoiceAsync(ByVal GetEArchiveInvoiceRequest As GetEArchiveInvoiceRequest, ByVal userState As Object)
            If (Me.GetEArchiveInvoiceOperationCompleted Is Nothing) Then
                Me.GetEArchiveInvoiceOperationCompleted = AddressOf Me.OnGetEArchiveInvoiceOperationCompleted
            End If
            Me.InvokeAsync("GetEArchiveInvoice", New Object() {GetEArchiveInvoiceRequest}, Me.GetEArchiveInvoiceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The cast has no type test, so it relies on the base class passing an
        ''' InvokeCompletedEventArgs; any other object would raise InvalidCastException here.
        ''' </summary>
        Private Sub OnGetEArchiveInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEArchiveInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEArchiveInvoiceCompleted(Me, New GetEArchiveInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only index 0 of the result array is used because the response is one bare element. An
        ''' operation with ByRef parameters would add further slots, and none occur in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetEArchiveInvoiceStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GetEArchiveInvoiceStatusRequest As GetEArchiveInvoiceStatusRequest) As <System.Xml.Serialization.XmlElementAttribute("GetEArchiveInvoiceStatusResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GetEArchiveInvoiceStatusResponse
            Dim results() As Object = Me.Invoke("GetEArchiveInvoiceStatus", New Object() {GetEArchiveInvoiceStatusRequest})
            Return CType(results(0),GetEArchiveInvoiceStatusResponse)
        End Function
        
        Public Overloads Sub GetEArchiveInvoiceStatusAsync(ByVal GetEArchiveInvoiceStatusRequest As GetEArchiveInvoiceStatusRequest)
            Me.GetEArchiveInvoiceStatusAsync(GetEArchiveInvoiceStatusRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetEArchiveInvoiceStatusAsync(ByVal GetEArchiveInvoiceStatusRequest As GetEArchiveInvoiceStatusRequest, ByVal userState As Object)
            If (Me.GetEArchiveInvoiceStatusOperationCompleted Is Nothing) Then
                Me.GetEArchiveInvoiceStatusOperationCompleted = AddressOf Me.OnGetEArchiveInvoiceStatusOperationCompleted
            End If
            Me.InvokeAsync("GetEArchiveInvoiceStatus", New Object() {GetEArchiveInvoiceStatusRequest}, Me.GetEArchiveInvoiceStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' If the call failed, the failure travels in invokeArgs.Error to the event arguments
        ''' instead of being thrown. Handlers must check it before using the result.
        ''' </summary>
        Private Sub OnGetEArchiveInvoiceStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEArchiveInvoiceStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEArchiveInvoiceStatusCompleted(Me, New GetEArchiveInvoiceStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like every operation here, this method passes the request through unchanged, so all
        ''' field values must already be set in the CancelEDefterRequest the caller fills.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelEDefter(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal CancelEDefterRequest As CancelEDefterRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelEDefterResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> CancelEDefterResponse
            Dim results() As Object = Me.Invoke("CancelEDefter", New Object() {CancelEDefterRequest})
            Return CType(results(0),CancelEDefterResponse)
        End Function
        
        Public Overloads Sub CancelEDefterAsync(ByVal CancelEDefterRequest As CancelEDefterRequest)
            Me.CancelEDefterAsync(CancelEDefterRequest, Nothing)
        End Sub
        
        Public Overloads Sub CancelEDefterAsync(ByVal CancelEDefterRequest As CancelEDefterRequest, ByVal userState As Object)
            If (Me.CancelEDefterOperationCompleted Is Nothing) Then
                Me.CancelEDefterOperationCompleted = AddressOf Me.OnCancelEDefterOperationCompleted
            End If
            Me.InvokeAsync("CancelEDefter", New Object() {CancelEDefterRequest}, Me.CancelEDefterOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The event argument type is specific to this operation, and each Completed event has its
        ''' own handler delegate type. A handler written for another operation's event cannot be
        ''' attached here.
        ''' </summary>
        Private Sub OnCancelEDefterOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelEDefterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelEDefterCompleted(Me, New CancelEDefterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is read by the XML serializer, so any field of
        ''' GetGenericArchiveByPeriodResponse with no matching element in the reply is left at its
        ''' default value rather than causing an error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetGenericArchiveByPeriod(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GetGenericArchiveByPeriodRequest As GetGenericArchiveByPeriodRequest) As <System.Xml.Serialization.XmlElementAttribute("GetGenericArchiveByPeriodResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GetGenericArchiveByPeriodResponse
            Dim results() As Object = Me.Invoke("GetGenericArchiveByPeriod", New Object() {GetGenericArchiveByPeriodRequest})
            Return CType(results(0),GetGenericArchiveByPeriodResponse)
        End Function
        
        Public Overloads Sub GetGenericArchiveByPeriodAsync(ByVal GetGenericArchiveByPeriodRequest As GetGenericArchiveByPeriodRequest)
            Me.GetGenericArchiveByPeriodAsync(GetGenericArchiveByPeriodRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetGenericArchiveByPeriodAsync(ByVal GetGenericArchiveByPeriodRequest As GetGenericArchiveByPeriodRequest, ByVal userState As Object)
            If (Me.GetGenericArchiveByPeriodOperationCompleted Is Nothing) Then
                Me.GetGenericArchiveByPeriodOperationCompleted = AddressOf Me.OnGetGenericArchiveByPeriodOperationCompleted
            End If
            Me.InvokeAsync("GetGenericArchiveByPeriod", New Object() {GetGenericArchiveByPeriodRequest}, Me.GetGenericArchiveByPeriodOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGenericArchiveByPeriodOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGenericArchiveByPeriodCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGenericArchiveByPeriodCompleted(Me, New GetGenericArchiveByPeriodCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return attribute names the response element explicitly, while the request element is
        ''' named only by the parameter. Both names must match the service's message definitions for
        ''' the call to round-trip.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetGenericArchiveStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GetGenericArchiveStatusRequest As GetGenericArchiveStatusRequest) As <System.Xml.Serialization.XmlElementAttribute("GetGenericArchiveStatusResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GetGenericArchiveStatusResponse
            Dim results() As Object = Me.Invoke("GetGenericArchiveStatus", New Object() {GetGenericArchiveStatusRequest})
            Return CType(results(0),GetGenericArchiveStatusResponse)
        End Function
        
        Public Overloads Sub GetGenericArchiveStatusAsync(ByVal GetGenericArchiveStatusRequest As GetGenericArchiveStatusRequest)
            Me.GetGenericArchiveStatusAsync(GetGenericArchiveStatusRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetGenericArchiveStatusAsync(ByVal GetGenericArchiveStatusRequest As GetGenericArchiveStatusRequest, ByVal userState As Object)
            If (Me.GetGenericArchiveStatusOperationCompleted Is Nothing) Then
                Me.GetGenericArchiveStatusOperationCompleted = AddressOf Me.OnGetGenericArchiveStatusOperationCompleted
            End If
            Me.InvokeAsync("GetGenericArchiveStatus", New Object() {GetGenericArchiveStatusRequest}, Me.GetGenericArchiveStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGenericArchiveStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGenericArchiveStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGenericArchiveStatusCompleted(Me, New GetGenericArchiveStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each blocking call sends one HTTP POST carrying the SOAP envelope to the current Url and
        ''' reads the reply before returning.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetEmailEarchiveInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GetEmailEarchiveInvoiceRequest As GetEmailEarchiveInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("GetEmailEarchiveInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GetEmailEarchiveInvoiceResponse
            Dim results() As Object = Me.Invoke("GetEmailEarchiveInvoice", New Object() {GetEmailEarchiveInvoiceRequest})
            Return CType(results(0),GetEmailEarchiveInvoiceResponse)
        End Function
        
        Public Overloads Sub GetEmailEarchiveInvoiceAsync(ByVal GetEmailEarchiveInvoiceRequest As GetEmailEarchiveInvoiceRequest)
            Me.GetEmailEarchiveInvoiceAsync(GetEmailEarchiveInvoiceRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetEmailEarchiveInvoiceAsync(ByVal GetEmailEarchiveInvoiceRequest As GetEmailEarchiveInvoiceRequest, ByVal userState As Object)
            If (Me.GetEmailEarchiveInvoiceOperationCompleted Is Nothing) Then
                Me.GetEmailEarchiveInvoiceOperationCompleted = AddressOf Me.OnGetEmailEarchiveInvoiceOperationCompleted
            End If
            Me.InvokeAsync("GetEmailEarchiveInvoice", New Object() {GetEmailEarchiveInvoiceRequest}, Me.GetEmailEarchiveInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEmailEarchiveInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEmailEarchiveInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEmailEarchiveInvoiceCompleted(Me, New GetEmailEarchiveInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A timeout or dropped connection raises WebException even when the request has already
        ''' reached the service. Retrying on that error can therefore repeat the operation on the
        ''' service side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SendSmsEarchiveInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal SendSmsEarchiveInvoiceRequest As SendSmsEarchiveInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("SendSmsEarchiveInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> SendSmsEarchiveInvoiceResponse
            Dim results() As Object = Me.Invoke("SendSmsEarchiveInvoice", New Object() {SendSmsEarchiveInvoiceRequest})
            Return CType(results(0),SendSmsEarchiveInvoiceResponse)
        End Function
        
        Public Overloads Sub SendSmsEarchiveInvoiceAsync(ByVal SendSmsEarchiveInvoiceRequest As SendSmsEarchiveInvoiceRequest)
            Me.SendSmsEarchiveInvoiceAsync(SendSmsEarchiveInvoiceRequest, Nothing)
        End Sub
        
        Public Overloads Sub SendSmsEarchiveInvoiceAsync(ByVal SendSmsEarchiveInvoiceRequest As SendSmsEarchiveInvoiceRequest, ByVal userState As Object)
            If (Me.SendSmsEarchiveInvoiceOperationCompleted Is Nothing) Then
                Me.SendSmsEarchiveInvoiceOperationCompleted = AddressOf Me.OnSendSmsEarchiveInvoiceOperationCompleted
            End If
            Me.InvokeAsync("SendSmsEarchiveInvoice", New Object() {SendSmsEarchiveInvoiceRequest}, Me.SendSmsEarchiveInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendSmsEarchiveInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendSmsEarchiveInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendSmsEarchiveInvoiceCompleted(Me, New SendSmsEarchiveInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The whole reply is deserialized into one GetEArchiveInvoiceListResponse object before
        ''' this method returns, so a large list is held in memory at once.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetEArchiveInvoiceList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal GetEArchiveInvoiceListRequest As GetEArchiveInvoiceListRequest) As <System.Xml.Serialization.XmlElementAttribute("GetEArchiveInvoiceListResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> GetEArchiveInvoiceListResponse
            Dim results() As Object = Me.Invoke("GetEArchiveInvoiceList", New Object() {GetEArchiveInvoiceListRequest})
            Return CType(results(0),GetEArchiveInvoiceListResponse)
        End Function
        
        Public Overloads Sub GetEArchiveInvoiceListAsync(ByVal GetEArchiveInvoiceListRequest As GetEArchiveInvoiceListRequest)
            Me.GetEArchiveInvoiceListAsync(GetEArchiveInvoiceListRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetEArchiveInvoiceListAsync(ByVal GetEArchiveInvoiceListRequest As GetEArchiveInvoiceListRequest, ByVal userState As Object)
            If (Me.GetEArchiveInvoiceListOperationCompleted Is Nothing) Then
                Me.GetEArchiveInvoiceListOperationCompleted = AddressOf Me.OnGetEArchiveInvoiceListOperationCompleted
            End If
            Me.InvokeAsync("GetEArchiveInvoiceList", New Object() {GetEArchiveInvoiceListRequest}, Me.GetEArchiveInvoiceListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEArchiveInvoiceListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEArchiveInvoiceListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEArchiveInvoiceListCompleted(Me, New GetEArchiveInvoiceListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The call uses the credentials on the instance when Invoke runs, including
        ''' UseDefaultCredentials as left by the constructor and the Url setter above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MarkEArchiveInvoice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal MarkEArchiveInvoiceRequest As MarkEArchiveInvoiceRequest) As <System.Xml.Serialization.XmlElementAttribute("MarkEArchiveInvoiceResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> MarkEArchiveInvoiceResponse
            Dim results() As Object = Me.Invoke("MarkEArchiveInvoice", New Object() {MarkEArchiveInvoiceRequest})
            Return CType(results(0),MarkEArchiveInvoiceResponse)
        End Function
        
        Public Overloads Sub MarkEArchiveInvoiceAsync(ByVal MarkEArchiveInvoiceRequest As MarkEArchiveInvoiceRequest)
            Me.MarkEArchiveInvoiceAsync(MarkEArchiveInvoiceRequest, Nothing)
        End Sub
        
        Public Overloads Sub MarkEArchiveInvoiceAsync(ByVal MarkEArchiveInvoiceRequest As MarkEArchiveInvoiceRequest, ByVal userState As Object)
            If (Me.MarkEArchiveInvoiceOperationCompleted Is Nothing) Then
                Me.MarkEArchiveInvoiceOperationCompleted = AddressOf Me.OnMarkEArchiveInvoiceOperationCompleted
            End If
            Me.InvokeAsync("MarkEArchiveInvoice", New Object() {MarkEArchiveInvoiceRequest}, Me.MarkEArchiveInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnMarkEArchiveInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.MarkEArchiveInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MarkEArchiveInvoiceCompleted(Me, New MarkEArchiveInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' To add another operation to this class, it needs its own blocking function, two Async
        ''' overloads, private handler, callback field and Completed event. The name strings passed
        ''' to Invoke and InvokeAsync must equal the new method's name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EArchiveInvoiceCount(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> ByVal EArchiveInvoiceCountRequest As EArchiveInvoiceCountRequest) As <System.Xml.Serialization.XmlElementAttribute("EArchiveInvoiceCountResponse", [Namespace]:="http://schemas.i2i.com/ei/wsdl/archive")> EArchiveInvoiceCountResponse
            Dim results() As Object = Me.Invoke("EArchiveInvoiceCount", New Object() {EArchiveInvoiceCountRequest})
            Return CType(results(0),EArchiveInvoiceCountResponse)
        End Function
        
        Public Overloads Sub EArchiveInvoiceCountAsync(ByVal EArchiveInvoiceCountRequest As EArchiveInvoiceCountRequest)
            Me.EArchiveInvoiceCountAsync(EArchiveInvoiceCountRequest, Nothing)
        End Sub
        
        Public Overloads Sub EArchiveInvoiceCountAsync(ByVal EArchiveInvoiceCountRequest As EArchiveInvoiceCountRequest, ByVal userState As Object)
            If (Me.EArchiveInvoiceCountOperationCompleted Is Nothing) Then
                Me.EArchiveInvoiceCountOperationCompleted = AddressOf Me.OnEArchiveInvoiceCountOperationCompleted
            End If
            Me.InvokeAsync("EArchiveInvoiceCount", New Object() {EArchiveInvoiceCountRequest}, Me.EArchiveInvoiceCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnEArchiveInvoiceCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.EArchiveInvoiceCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EArchiveInvoiceCountCompleted(Me, New EArchiveInvoiceCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which finds the pending Async call started with the same
        ''' userState object and cancels it; that call's Completed event then fires with Cancelled
        ''' True. Calls started through the one-argument overloads carry Nothing as userState, so
        ''' they can only be targeted by passing Nothing here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at this machine by host name on a port of 1024 or above.
        ''' Nothing returns False without parsing. Any other value must be an absolute URI, or New
        ''' Uri throws UriFormatException, which the constructor and the Url setter let propagate.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
