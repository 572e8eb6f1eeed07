Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InsuranceGate
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub CallupInsurance_T2CompletedEventHandler(ByVal sender As Object, ByVal e As CallupInsurance_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class CallupInsurance_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion args for CallupInsurance_T2CompletedEventHandler. No result member is
        ''' declared, so handlers read only Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base stores the three arguments read-only: exception becomes Error, cancelled
            ' becomes Cancelled and userState becomes UserState.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub EliminateHID_T2CompletedEventHandler(ByVal sender As Object, ByVal e As EliminateHID_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class EliminateHID_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Friend keeps this class inside the assembly, and the single constructor accepts any
        ''' outcome triple without validation, including all null or False values.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-null exception makes RaiseExceptionIfNecessary throw a
            ' TargetInvocationException with that exception as InnerException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GenerateBatchHID_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GenerateBatchHID_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GenerateBatchHID_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GenerateBatchHID_T2CompletedEventHandler declares e as this type. No batch or other
        ''' result is carried, only the inherited outcome and state.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: exception = Nothing, cancelled = True and userState = 3 give Cancelled
            ' True, and RaiseExceptionIfNecessary throws InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetHID_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetHID_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetHID_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' DebuggerStepThrough on the class makes the debugger step over this constructor, so
        ''' examine the GetHID_T2 outcome in the handler instead.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState is returned as UserState, which lets a handler match this completion to
            ' the call that supplied the same object.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetHIDurgent_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetHIDurgent_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetHIDurgent_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Outcome holder for GetHIDurgent_T2CompletedEventHandler, with the same shape as the
        ''' other args types here: no members beyond those inherited from AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If exception is set and cancelled is also True, Error is tested first in
            ' RaiseExceptionIfNecessary, so the wrapped exception is thrown.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub UpdateHID_T2CompletedEventHandler(ByVal sender As Object, ByVal e As UpdateHID_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class UpdateHID_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Inherits EventArgs through AsyncCompletedEventArgs, matching the sender/e shape of
        ''' UpdateHID_T2CompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error returns exactly this exception, so checking e.Error IsNot Nothing detects
            ' failure without triggering a throw.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub VerifyHIDStatus_T2CompletedEventHandler(ByVal sender As Object, ByVal e As VerifyHIDStatus_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class VerifyHIDStatus_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Args for VerifyHIDStatus_T2CompletedEventHandler. No status value is carried, so a
        ''' handler learns only whether the call failed or was cancelled.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: exception = Nothing, cancelled = False and userState = "v" report success
            ' with UserState "v", and RaiseExceptionIfNecessary returns without throwing.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
