' Declares the handler signature for the completion event of an asynchronous ObtenirUrlsServices
' call, taking the sender and an ObtenirUrlsServicesCompletedEventArgs.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Namespace WSAnnulaire
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ObtenirUrlsServicesCompletedEventHandler(ByVal sender As Object, ByVal e As ObtenirUrlsServicesCompletedEventArgs)
    
End Namespace
