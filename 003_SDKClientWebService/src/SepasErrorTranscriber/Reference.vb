Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SepasErrorTranscriber
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub SepasErrorTranscriberSecure_T2CompletedEventHandler(ByVal sender As Object, ByVal e As SepasErrorTranscriberSecure_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub SepasErrorTranscriber_T2CompletedEventHandler(ByVal sender As Object, ByVal e As SepasErrorTranscriber_T2CompletedEventArgs)
    
End Namespace
