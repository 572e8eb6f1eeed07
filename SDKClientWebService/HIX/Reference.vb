Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace HIX
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub CallHIXCompletedEventHandler(ByVal sender As Object, ByVal e As CallHIXCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class CallHIXCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Outcome holder for CallHIXCompletedEventHandler. Because the class declares nothing
        ''' itself, the only thing a handler learns is whether the call failed or was cancelled, and
        ''' which state object was passed.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: exception = Nothing, cancelled = False and userState = Nothing leave Error,
            ' Cancelled and UserState empty or False, and RaiseExceptionIfNecessary does not
            ' throw.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub LogActivityCompletedEventHandler(ByVal sender As Object, ByVal e As LogActivityCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class LogActivityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Built from the LogActivity outcome. DebuggerStepThrough on the class means stepping
        ''' through in the debugger skips this constructor.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-null exception makes Error non-null, and calling RaiseExceptionIfNecessary
            ' then throws a TargetInvocationException wrapping it.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub RunCompletedEventHandler(ByVal sender As Object, ByVal e As RunCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class RunCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' RunCompletedEventHandler declares e as this type. The class has no result field, so a
        ''' handler can only inspect the outcome.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' cancelled = True with exception = Nothing makes RaiseExceptionIfNecessary throw
            ' InvalidOperationException, which a handler should expect when it calls that method
            ' after a cancel.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
