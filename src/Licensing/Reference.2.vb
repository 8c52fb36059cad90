' Declares the handler signature for a finished GetLicenseKey call: the sending object plus a
' GetLicenseKeyCompletedEventArgs that carries the outcome.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Licensing
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016")>  _
    Public Delegate Sub GetLicenseKeyCompletedEventHandler(ByVal sender As Object, ByVal e As GetLicenseKeyCompletedEventArgs)
    
End Namespace
