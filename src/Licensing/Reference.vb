Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Licensing
    
    ''' <summary>
    ''' Client proxy for the license-key SOAP operation, with the same credential handling and
    ''' blocking/event-based call pair as the error-log proxy. GetLicenseKey waits for the key
    ''' string; GetLicenseKeyAsync delivers it through GetLicenseKeyCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LicensingSoap", [Namespace]:="TorroVikWebSrvc")>  _
    Public Class Licensing
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private GetLicenseKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set to False only by the constructor, for a local endpoint; any assignment to
        ''' UseDefaultCredentials makes it True for good.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings; the flag is cleared after the
        ''' UseDefaultCredentials assignment because that setter sets it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.TorroVik_Licensing_Licensing
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so credential handling follows endpoint changes made after
        ''' construction.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Drops automatic default credentials when moving from a local endpoint to a
                ' non-local one; the old Url is tested before the base value is overwritten.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, including the one in the constructor, sets the flag True.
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
        
        Public Event GetLicenseKeyCompleted As GetLicenseKeyCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("TorroVikWebSrvc/GetLicenseKey", RequestNamespace:="TorroVikWebSrvc", ResponseNamespace:="TorroVikWebSrvc", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicenseKey(ByVal ProductName As String, ByVal ProductVersion As String, ByVal UserName As String, ByVal Password As String, ByVal CompanyName As String, ByVal LicenseType As String, ByVal WindowsUser As String, ByVal MachineName As String) As String
            ' Arguments go in the service's parameter order, with LicenseType sixth; swapping two
            ' strings still compiles but sends the wrong values. Element 0 of the reply is the
            ' key.
            Dim results() As Object = Me.Invoke("GetLicenseKey", New Object() {ProductName, ProductVersion, UserName, Password, CompanyName, LicenseType, WindowsUser, MachineName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetLicenseKeyAsync(ByVal ProductName As String, ByVal ProductVersion As String, ByVal UserName As String, ByVal Password As String, ByVal CompanyName As String, ByVal LicenseType As String, ByVal WindowsUser As String, ByVal MachineName As String)
            Me.GetLicenseKeyAsync(ProductName, ProductVersion, UserName, Password, CompanyName, LicenseType, WindowsUser, MachineName, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed back in the completion event and names the call for CancelAsync.
        ''' </summary>
        Public Overloads Sub GetLicenseKeyAsync(ByVal ProductName As String, ByVal ProductVersion As String, ByVal UserName As String, ByVal Password As String, ByVal CompanyName As String, ByVal LicenseType As String, ByVal WindowsUser As String, ByVal MachineName As String, ByVal userState As Object)
            ' The delegate is built once per proxy instance and reused.
            If (Me.GetLicenseKeyOperationCompleted Is Nothing) Then
                Me.GetLicenseKeyOperationCompleted = AddressOf Me.OnGetLicenseKeyOperationCompleted
            End If
            Me.InvokeAsync("GetLicenseKey", New Object() {ProductName, ProductVersion, UserName, Password, CompanyName, LicenseType, WindowsUser, MachineName}, Me.GetLicenseKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseKeyOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field, so with no subscribers the result is discarded.
            If (Not (Me.GetLicenseKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed through unread; a failure shows up in Error, not as an
                ' exception here.
                RaiseEvent GetLicenseKeyCompleted(Me, New GetLicenseKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats url as local only when the host equals localhost, ignoring case, and the port is
        ''' at least 1024; port 80 or any other host gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws for a relative or malformed string, and that exception reaches the
            ' caller of Url or of the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLicenseKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor: only the proxy creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows a stored failure or cancellation before reading results, whose first
                ' element holds the key string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
