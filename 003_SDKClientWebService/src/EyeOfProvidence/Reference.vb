Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EyeOfProvidence
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetPathCompletedEventHandler(ByVal sender As Object, ByVal e As GetPathCompletedEventArgs)
    
End Namespace
