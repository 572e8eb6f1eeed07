Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MEMS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub SubmitEquipmentSecure_T2CompletedEventHandler(ByVal sender As Object, ByVal e As SubmitEquipmentSecure_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class SubmitEquipmentSecure_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Friend access lets only code in this assembly create these args; a handler declared as
        ''' SubmitEquipmentSecure_T2CompletedEventHandler receives the instance as its e parameter.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The three values go to AsyncCompletedEventArgs unchanged, which exposes them as
            ' Error, Cancelled and UserState; a null exception with cancelled False marks a normal
            ' finish.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub SubmitEquipment_T2CompletedEventHandler(ByVal sender As Object, ByVal e As SubmitEquipment_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class SubmitEquipment_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This has the same shape as the secure variant above;
        ''' SubmitEquipment_T2CompletedEventHandler takes this type, and the class adds no members
        ''' of its own.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The class stores nothing itself, so a handler learns the outcome only through the
            ' base properties; for example, Error is non-null when an exception was passed here.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
