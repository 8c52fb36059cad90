Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ErrorLogging
    
    ''' <summary>
    ''' Client proxy for the error-log SOAP operation. LogError posts a wrapped document/literal
    ''' request to Url and returns the reply. LogErrorAsync sends the same request on the base
    ''' class's async machinery and reports back through LogErrorCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ErrorLoggingSoap", [Namespace]:="TorroVikWebSrvc")>  _
    Public Class ErrorLogging
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate passed to InvokeAsync; it is created on the first async call and
        ''' reused by every later one.
        ''' </summary>
        Private LogErrorOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the credential choice was made on purpose; while False, the Url setter
        ''' may turn default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' For a local endpoint, default Windows credentials are switched on through the shadowed
        ''' setter, which sets the flag, so the flag is reset to False right after to mark the
        ''' choice as automatic. Swapping those two lines would leave the flag True, and a later
        ''' move to a remote Url would keep default credentials. Any other endpoint is marked
        ''' explicit, so later Url changes never touch credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.TorroVik_ErrorLogging_ErrorLogging
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Example: built for localhost on port 8080 (flag False), then pointed at a remote host,
        ''' UseDefaultCredentials becomes False. Local-to-local and remote-to-remote moves leave
        ''' credentials unchanged. Writing to MyBase here keeps the flag False.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any caller assignment, even of the current value, marks the credentials as explicit,
        ''' after which Url changes no longer alter them.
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
        ''' Raised once per LogErrorAsync call; the base class posts it to the synchronization
        ''' context that started the call, so UI handlers normally run on the UI thread.
        ''' </summary>
        Public Event LogErrorCompleted As LogErrorCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("TorroVikWebSrvc/LogError", RequestNamespace:="TorroVikWebSrvc", ResponseNamespace:="TorroVikWebSrvc", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogError(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal Errors() As strErrorLog) As Integer
            ' Invoke looks up this method's SOAP attributes by name and sends the array in
            ' parameter order. SOAP faults and network failures surface as exceptions; otherwise
            ' element 0 of the reply is the service's Integer result.
            Dim results() As Object = Me.Invoke("LogError", New Object() {Errors})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub LogErrorAsync(ByVal Errors() As strErrorLog)
            Me.LogErrorAsync(Errors, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back in the completion event and is the key CancelAsync uses to find
        ''' this call.
        ''' </summary>
        Public Overloads Sub LogErrorAsync(ByVal Errors() As strErrorLog, ByVal userState As Object)
            If (Me.LogErrorOperationCompleted Is Nothing) Then
                Me.LogErrorOperationCompleted = AddressOf Me.OnLogErrorOperationCompleted
            End If
            Me.InvokeAsync("LogError", New Object() {Errors}, Me.LogErrorOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogErrorOperationCompleted(ByVal arg As Object)
            ' With no handlers attached, the completed call, including any error, is dropped.
            If (Not (Me.LogErrorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is not read here, so a failed call still raises the event; handlers find
                ' the failure in Error or when reading Result.
                RaiseEvent LogErrorCompleted(Me, New LogErrorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for an absolute URL on host localhost, in any letter case, with port 1024 or
        ''' above. A localhost URL on port 8080 gives True; the same URL with no port (80) gives
        ''' False. A relative or malformed URL makes New Uri throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance itself, returns False before any parsing.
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
    
    ''' <summary>
    ''' One error-log entry as sent over the wire: XmlSerializer writes each public property as an
    ''' element in the service namespace, so renaming a property changes the request XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.4016"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="TorroVikWebSrvc")>  _
    Public Class strErrorLog
        
        Private logDateField As Date
        
        Private productNameField As String
        
        Private productVersionField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' SendErrorLog copies the same caller credentials into every entry.
        ''' </summary>
        Private passwordField As String
        
        Private companyNameField As String
        
        Private windowsUserField As String
        
        Private machineNameField As String
        
        Private errorSourceField As String
        
        Private errorCodeField As String
        
        Private errorDescField As String
        
        Public Property LogDate() As Date
            Get
                Return Me.logDateField
            End Get
            Set
                Me.logDateField = value
            End Set
        End Property
        
        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property
        
        Public Property ProductVersion() As String
            Get
                Return Me.productVersionField
            End Get
            Set
                Me.productVersionField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property WindowsUser() As String
            Get
                Return Me.windowsUserField
            End Get
            Set
                Me.windowsUserField = value
            End Set
        End Property
        
        Public Property MachineName() As String
            Get
                Return Me.machineNameField
            End Get
            Set
                Me.machineNameField = value
            End Set
        End Property
        
        Public Property ErrorSource() As String
            Get
                Return Me.errorSourceField
            End Get
            Set
                Me.errorSourceField = value
            End Set
        End Property
        
        Public Property ErrorCode() As String
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
            End Set
        End Property
        
        Public Property ErrorDesc() As String
            Get
                Return Me.errorDescField
            End Get
            Set
                Me.errorDescField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for LogErrorAsync; they keep the raw reply array until Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogErrorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws TargetInvocationException wrapping Error, or InvalidOperationException
                ' when cancelled, so the cast below only ever sees a successful reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
End Namespace
