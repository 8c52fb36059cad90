' Stand-in for the maker's four SOAP web services, which can't be had here. It serves SOAP 1.1
' (document/literal) over HTTP on a loopback port and answers the operations the program calls,
' in the shapes of the client proxies in src/Licensing, src/ErrorLogging, src/Translations and
' src/Versioning; the operation is read from the request's body, whichever .asmx path it came to.
'   mono WebServices.exe PORT STOREFOLDER PACKAGEFOLDER
' GetLicenseKey always refuses. LogError, LogTranslation and LogVersion append what they are sent
' to STOREFOLDER/<operation>.xml. GetZippedVersion and GetFileStream serve the update packages in
' PACKAGEFOLDER, each named after its version (1.0.1.zip).
Imports System.IO
Imports System.Net

Module WebServices
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private StoreFolder As String
    Private PackageFolder As String

    Sub Main(ByVal args As String())
        StoreFolder = args(1)
        PackageFolder = args(2)
        Directory.CreateDirectory(StoreFolder)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Listening on http://localhost:" & args(0) & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim reply As XElement
            Try
                Dim operation As XElement = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements.First
                Dim name As XName = operation.Name
                Console.WriteLine(context.Request.Url.AbsolutePath & " " & name.LocalName)
                reply = New XElement(name.Namespace + (name.LocalName & "Response"), New XElement(name.Namespace + (name.LocalName & "Result"), Answer(operation)))
            Catch ex As Exception
                ' The client raises a SoapException with this message.
                context.Response.StatusCode = 500
                reply = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
            End Try
            context.Response.ContentType = "text/xml; charset=utf-8"
            Dim envelope As New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", reply)))
            envelope.Save(context.Response.OutputStream)
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>The operation's result, as the client proxy reads it.</summary>
    Private Function Answer(ByVal operation As XElement) As Object
        Dim name As String = operation.Name.LocalName
        Select Case name
            Case "GetLicenseKey"
                ' One of the refusals frmLicense shows: no key has been issued for the account.
                Return "NotExists"
            Case "LogError", "LogTranslation", "LogVersion"
                File.AppendAllText(Path.Combine(StoreFolder, name & ".xml"), operation.ToString & Environment.NewLine)
                ' The logs answer 0 for success; LogVersion answers True.
                If name = "LogVersion" Then Return True Else Return 0
            Case "GetZippedVersion"
                Return Directory.GetFiles(PackageFolder, "*.zip").Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(v) New Version(v)).LastOrDefault
            Case "GetFileStream"
                Dim package As String = operation.Element(operation.Name.Namespace + "FileName").Value
                If package <> Path.GetFileName(package) Then Throw New ArgumentException("Not a package name: " & package)
                Return Convert.ToBase64String(File.ReadAllBytes(Path.Combine(PackageFolder, package)))
        End Select
        Throw New NotSupportedException("No such operation: " & name)
    End Function
End Module
