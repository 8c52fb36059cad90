' Declares the handler signature for a finished LogError call: the sending object plus a
' LogErrorCompletedEventArgs that carries the outcome.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ErrorLogging
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016")>  _
    Public Delegate Sub LogErrorCompletedEventHandler(ByVal sender As Object, ByVal e As LogErrorCompletedEventArgs)
    
End Namespace
