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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class SepasErrorTranscriberSecure_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' SepasErrorTranscriberSecure_T2CompletedEventHandler passes this object as e; the Friend
        ''' constructor restricts creation to this assembly.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base stores the three arguments and exposes them read-only as Error, Cancelled
            ' and UserState; this class adds no state of its own.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub SepasErrorTranscriber_T2CompletedEventHandler(ByVal sender As Object, ByVal e As SepasErrorTranscriber_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class SepasErrorTranscriber_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This type is paired with SepasErrorTranscriber_T2CompletedEventHandler; it mirrors the
        ''' secure variant above but is a distinct type, so each delegate accepts only its own args.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' For example, New(ex, False, Nothing) gives Error = ex and Cancelled False, so a
            ' handler should treat the operation as failed.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
