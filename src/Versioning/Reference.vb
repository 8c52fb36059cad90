' Calls a SOAP web service with five operations, each offered as a blocking method and as an
' asynchronous method that reports through a Completed event. Blocking methods pass an argument
' array to Invoke and cast element 0 of the reply. Asynchronous ones pass the same array to
' InvokeAsync with a callback created on first use, and that callback copies results, error,
' cancellation and user state into a typed event-args object before raising the event. Each
' event-args Result rethrows a stored failure before it casts. The constructor, Url and
' UseDefaultCredentials share one flag that decides whether leaving a local endpoint turns default
' credentials off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Versioning
    
    ''' <summary>
    ''' The binding name and SOAP namespace in these attributes must match the service description.
    ''' The base SoapHttpClientProtocol supplies the HTTP transport, the XML serialization and the
    ''' Invoke and InvokeAsync machinery, so each member below only names its operation and packs
    ''' its arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VersioningSoap", [Namespace]:="NittanyCowWebSrvc")>  _
    Public Class Versioning
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This callback and the four below are created on the first asynchronous call of their
        ''' operation and then reused, so later calls hand InvokeAsync the same delegate.
        ''' </summary>
        Private GetZippedVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetZippedFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFileVersionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFileStreamOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. While it is False, the Url setter may switch default credentials
        ''' off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Assigns the endpoint from application settings through the shadowed Url setter. The base
        ''' Url is still unset at that moment, so the setter changes no credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.NittanyCow_Versioning_Versioning
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the line above, because the property setter just marked the
                ' choice as explicit. Resetting the flag keeps the automatic switch-off in the Url
                ' setter active for credentials turned on here.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that a new address can undo default credentials that the
        ''' constructor turned on by itself.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when all three conditions hold: the old address is
                ' local, nobody chose credentials explicitly, and the new address is not local.
                ' Example: moving from host localhost on port 8080 to a remote host sets them
                ' False. Starting from localhost on port 80 changes nothing, because port 80 does
                ' not count as local.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base value is replaced only after the check, since the check compares the
                ' old address with the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment, even of False, records a deliberate
        ''' choice and stops the Url setter from overriding it.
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
        
        ''' <summary>
        ''' Each of these five events is raised only by its matching completion callback. A call
        ''' that finishes while no handler is attached raises nothing.
        ''' </summary>
        Public Event GetZippedVersionCompleted As GetZippedVersionCompletedEventHandler
        
        Public Event GetZippedFileCompleted As GetZippedFileCompletedEventHandler
        
        Public Event GetFileVersionsCompleted As GetFileVersionsCompletedEventHandler
        
        Public Event GetFileStreamCompleted As GetFileStreamCompletedEventHandler
        
        Public Event LogVersionCompleted As LogVersionCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("NittanyCowWebSrvc/GetZippedVersion", RequestNamespace:="NittanyCowWebSrvc", ResponseNamespace:="NittanyCowWebSrvc", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetZippedVersion() As String
            ' New Object(-1) {} is a zero-length array, because this operation sends no
            ' parameters. A SOAP fault or a transport failure surfaces as an exception from
            ' Invoke, not as a return value.
            Dim results() As Object = Me.Invoke("GetZippedVersion", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state, so the completion event reports Nothing in UserState.
        ''' </summary>
        Public Overloads Sub GetZippedVersionAsync()
            Me.GetZippedVersionAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate is built only once. userState comes back unchanged in the event arguments,
        ''' and CancelAsync uses it to pick which call to cancel.
        ''' </summary>
        Public Overloads Sub GetZippedVersionAsync(ByVal userState As Object)
            If (Me.GetZippedVersionOperationCompleted Is Nothing) Then
                Me.GetZippedVersionOperationCompleted = AddressOf Me.OnGetZippedVersionOperationCompleted
            End If
            Me.InvokeAsync("GetZippedVersion", New Object(-1) {}, Me.GetZippedVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the request ends, whether it succeeded, failed or was cancelled. It wraps the
        ''' untyped completion data so the handler sees a Result of the right type.
        ''' </summary>
        Private Sub OnGetZippedVersionOperationCompleted(ByVal arg As Object)
            ' GetZippedVersionCompletedEvent is the backing field VB creates for the event. It is
            ' Nothing with no subscribers, and then no arguments object is built.
            If (Not (Me.GetZippedVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetZippedVersionCompleted(Me, New GetZippedVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply element is base64 text in the SOAP message. The serializer turns it back into
        ''' a Byte array before the cast below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("NittanyCowWebSrvc/GetZippedFile", RequestNamespace:="NittanyCowWebSrvc", ResponseNamespace:="NittanyCowWebSrvc", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetZippedFile() As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetZippedFile", New Object(-1) {})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetZippedFileAsync()
            Me.GetZippedFileAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetZippedFileAsync(ByVal userState As Object)
            If (Me.GetZippedFileOperationCompleted Is Nothing) Then
                Me.GetZippedFileOperationCompleted = AddressOf Me.OnGetZippedFileOperationCompleted
            End If
            Me.InvokeAsync("GetZippedFile", New Object(-1) {}, Me.GetZippedFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same path as the GetZippedVersion callback, except that Result is typed as Byte().
        ''' </summary>
        Private Sub OnGetZippedFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetZippedFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetZippedFileCompleted(Me, New GetZippedFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("NittanyCowWebSrvc/GetFileVersions", RequestNamespace:="NittanyCowWebSrvc", ResponseNamespace:="NittanyCowWebSrvc", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFileVersions() As String
            ' Like the other blocking calls, this waits for the whole reply before returning the
            ' string in element 0.
            Dim results() As Object = Me.Invoke("GetFileVersions", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetFileVersionsAsync()
            Me.GetFileVersionsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetFileVersionsAsync(ByVal userState As Object)
            If (Me.GetFileVersionsOperationCompleted Is Nothing) Then
                Me.GetFileVersionsOperationCompleted = AddressOf Me.OnGetFileVersionsOperationCompleted
            End If
            Me.InvokeAsync("GetFileVersions", New Object(-1) {}, Me.GetFileVersionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFileVersionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFileVersionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFileVersionsCompleted(Me, New GetFileVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("NittanyCowWebSrvc/GetFileStream", RequestNamespace:="NittanyCowWebSrvc", ResponseNamespace:="NittanyCowWebSrvc", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFileStream(ByVal FileName As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke maps array elements to the method's parameters by position, so the array
            ' order must match the signature.
            Dim results() As Object = Me.Invoke("GetFileStream", New Object() {FileName})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetFileStreamAsync(ByVal FileName As String)
            Me.GetFileStreamAsync(FileName, Nothing)
        End Sub
        
        ''' <summary>
        ''' FileName goes into the same single-element array as in the blocking call, and userState
        ''' stays outside it.
        ''' </summary>
        Public Overloads Sub GetFileStreamAsync(ByVal FileName As String, ByVal userState As Object)
            If (Me.GetFileStreamOperationCompleted Is Nothing) Then
                Me.GetFileStreamOperationCompleted = AddressOf Me.OnGetFileStreamOperationCompleted
            End If
            Me.InvokeAsync("GetFileStream", New Object() {FileName}, Me.GetFileStreamOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFileStreamOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFileStreamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFileStreamCompleted(Me, New GetFileStreamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("NittanyCowWebSrvc/LogVersion", RequestNamespace:="NittanyCowWebSrvc", ResponseNamespace:="NittanyCowWebSrvc", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogVersion(ByVal ProductName As String, ByVal ProductVersion As String, ByVal UserName As String, ByVal CompanyName As String, ByVal MachineName As String) As Boolean
            ' Five strings are sent in signature order: ProductName, ProductVersion, UserName,
            ' CompanyName, MachineName. The reply is unboxed to Boolean.
            Dim results() As Object = Me.Invoke("LogVersion", New Object() {ProductName, ProductVersion, UserName, CompanyName, MachineName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub LogVersionAsync(ByVal ProductName As String, ByVal ProductVersion As String, ByVal UserName As String, ByVal CompanyName As String, ByVal MachineName As String)
            Me.LogVersionAsync(ProductName, ProductVersion, UserName, CompanyName, MachineName, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the argument order of the blocking LogVersion. Swapping entries here would send
        ''' values under the wrong parameter names.
        ''' </summary>
        Public Overloads Sub LogVersionAsync(ByVal ProductName As String, ByVal ProductVersion As String, ByVal UserName As String, ByVal CompanyName As String, ByVal MachineName As String, ByVal userState As Object)
            If (Me.LogVersionOperationCompleted Is Nothing) Then
                Me.LogVersionOperationCompleted = AddressOf Me.OnLogVersionOperationCompleted
            End If
            Me.InvokeAsync("LogVersion", New Object() {ProductName, ProductVersion, UserName, CompanyName, MachineName}, Me.LogVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.LogVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogVersionCompleted(Me, New LogVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class. A cancelled call still raises its Completed event with
        ''' Cancelled set, and reading Result then throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Counts an address as local only when its host equals localhost, ignoring case, and its
        ''' port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' With no address there is nothing to parse, so the method returns False before
            ' building a Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes this constructor throw UriFormatException. The
            ' exception reaches whoever set Url, including the class constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Handlers of GetZippedVersionCompleted must match this signature. The other four operations
    ''' each pair a delegate with an args class in the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016")>  _
    Public Delegate Sub GetZippedVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetZippedVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Carries one finished GetZippedVersion call. The base class holds the error, the cancellation
    ''' flag and the user state, and this class adds the raw results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetZippedVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array is handed over from InvokeCompletedEventArgs, and only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so code outside this assembly cannot create these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws instead of returning when the call failed or was cancelled. A stored error comes
        ''' wrapped in TargetInvocationException, and cancellation gives InvalidOperationException,
        ''' so handlers should check Error or Cancelled first.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reached only after a successful call, when element 0 holds the deserialized
                ' reply string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016")>  _
    Public Delegate Sub GetZippedFileCompletedEventHandler(ByVal sender As Object, ByVal e As GetZippedFileCompletedEventArgs)
    
    ''' <summary>
    ''' Same layout as the GetZippedVersion arguments, with the reply typed as a byte array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetZippedFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws on failure or cancellation just as the String version does, then casts element 0
        ''' to Byte().
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016")>  _
    Public Delegate Sub GetFileVersionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetFileVersionsCompletedEventArgs)
    
    ''' <summary>
    ''' Same layout as the GetZippedVersion arguments, with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetFileVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016")>  _
    Public Delegate Sub GetFileStreamCompletedEventHandler(ByVal sender As Object, ByVal e As GetFileStreamCompletedEventArgs)
    
    ''' <summary>
    ''' Same layout as the GetZippedFile arguments. Its Result throws on a failed or cancelled
    ''' GetFileStream call before returning the bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetFileStreamCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016")>  _
    Public Delegate Sub LogVersionCompletedEventHandler(ByVal sender As Object, ByVal e As LogVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Same layout as the other arguments classes, with a Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class LogVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is a boxed Boolean here. The earlier exception check guarantees the
                ' call succeeded, so the element is present.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
