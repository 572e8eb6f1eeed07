Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace HQS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub AddProviderScheduling_T2CompletedEventHandler(ByVal sender As Object, ByVal e As AddProviderScheduling_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class AddProviderScheduling_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion args for AddProviderScheduling_T2CompletedEventHandler. No result member is
        ''' declared, so a handler reads only Error, Cancelled and UserState from e.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base stores the three arguments once, with read-only access afterwards, so a
            ' handler cannot change what the completion reports.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetAppointmentByTQID_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetAppointmentByTQID_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetAppointmentByTQID_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Friend keeps this class and its constructor inside the assembly. The single constructor
        ''' takes only the outcome triple.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: exception = Nothing, cancelled = False and userState = 42 give a success
            ' with UserState 42, and RaiseExceptionIfNecessary returns quietly.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetAppointmentStatus_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetAppointmentStatus_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetAppointmentStatus_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Handlers of GetAppointmentStatus_T2CompletedEventHandler get e typed as this class, but
        ''' it declares no status or other result member, only the inherited outcome.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-null exception is surfaced by RaiseExceptionIfNecessary as a
            ' TargetInvocationException, and the original is kept as its InnerException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetAppointments_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetAppointments_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetAppointments_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Nothing is validated: null exception, False cancelled and null userState are all
        ''' accepted, and together they describe a plain successful completion.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' When cancelled is True and exception is Nothing, RaiseExceptionIfNecessary throws
            ' InvalidOperationException rather than returning.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetNearProviderScheduling_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetNearProviderScheduling_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetNearProviderScheduling_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' DebuggerStepThrough makes the debugger skip this constructor, so inspect the
        ''' GetNearProviderScheduling_T2 outcome in the handler rather than here.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If exception is set and cancelled is also True, Error is checked first in
            ' RaiseExceptionIfNecessary, so the wrapped exception is what gets thrown.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetProviderSchedulingByLocation_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSchedulingByLocation_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetProviderSchedulingByLocation_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Paired with GetProviderSchedulingByLocation_T2CompletedEventHandler. The args carry no
        ''' result member, so the handler learns only the outcome and the state object.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState is returned from UserState, so a handler can match overlapping calls by
            ' the object each one passed in.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetProviderScheduling_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderScheduling_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetProviderScheduling_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Inherits EventArgs through AsyncCompletedEventArgs, so it fits the sender/e signature of
        ''' GetProviderScheduling_T2CompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error returns exactly the exception given here, so e.Error IsNot Nothing is a
            ' non-throwing way for a handler to detect failure.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetRemovedAppointmentList_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetRemovedAppointmentList_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetRemovedAppointmentList_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' No list member is declared on these args, so a GetRemovedAppointmentList_T2 handler
        ''' receives only the outcome and UserState.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: exception = Nothing, cancelled = True and userState = "a" give Cancelled
            ' True and UserState "a", and RaiseExceptionIfNecessary throws
            ' InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetRemovedProviderSchedulingList_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetRemovedProviderSchedulingList_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetRemovedProviderSchedulingList_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same outcome-only shape as the other args types here. DesignerCategory("code") only
        ''' makes Visual Studio open the class in code view.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A Nothing userState is allowed and comes back as Nothing from UserState, so handlers
            ' that key on it need a null check.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub RemoveAppointment_T2CompletedEventHandler(ByVal sender As Object, ByVal e As RemoveAppointment_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class RemoveAppointment_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Outcome holder for RemoveAppointment_T2CompletedEventHandler. A cancel and a failure
        ''' both mean the call did not complete normally, so check Cancelled as well as Error.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' An exception passed here later surfaces from RaiseExceptionIfNecessary wrapped in a
            ' TargetInvocationException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub RemoveProviderScheduling_T2CompletedEventHandler(ByVal sender As Object, ByVal e As RemoveProviderScheduling_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class RemoveProviderScheduling_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Friend scope limits creation to this assembly, and the constructor accepts the outcome
        ''' triple without any checks.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' When exception is set and cancelled is True, RaiseExceptionIfNecessary reports the
            ' error, because Error is tested before Cancelled.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub SetAppointmentStatus_T2CompletedEventHandler(ByVal sender As Object, ByVal e As SetAppointmentStatus_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class SetAppointmentStatus_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' SetAppointmentStatus_T2CompletedEventHandler takes e as this type. With no result
        ''' member, success is known only from Error being Nothing and Cancelled being False.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base keeps these values read-only, so every handler attached to the same event
            ' sees the same outcome.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub SetAppointment_T2CompletedEventHandler(ByVal sender As Object, ByVal e As SetAppointment_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class SetAppointment_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Args for SetAppointment_T2CompletedEventHandler. DebuggerStepThrough makes the debugger
        ''' skip this constructor when stepping through.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: exception = Nothing, cancelled = False and userState = Nothing report
            ' success, and RaiseExceptionIfNecessary returns without throwing.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
