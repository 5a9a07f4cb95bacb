Imports System
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.18020")>  _
Public Delegate Sub UserImportCompletedEventHandler(ByVal sender As Object, ByVal e As UserImportCompletedEventArgs)
