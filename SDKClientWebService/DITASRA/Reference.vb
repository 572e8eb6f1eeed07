Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DITASRA
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub AddNewUser_T2CompletedEventHandler(ByVal sender As Object, ByVal e As AddNewUser_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class AddNewUser_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Builds the completion payload for handlers of the AddNewUser_T2CompletedEventHandler
        ''' delegate. The class declares no members of its own, so a handler sees only the inherited
        ''' outcome (Error, Cancelled) and UserState, never a returned value.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the three arguments as read-only state: exception becomes
            ' Error, cancelled becomes Cancelled and userState becomes UserState, and none of them
            ' can change after construction.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub ApproveUser_T2CompletedEventHandler(ByVal sender As Object, ByVal e As ApproveUser_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class ApproveUser_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Both the class and this constructor are Friend, so only code in this assembly can create
        ''' these args. The constructor's only input is the outcome triple, which it hands straight
        ''' to the base.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception as Nothing with cancelled False marks a successful call, and the
            ' base's RaiseExceptionIfNecessary then returns without throwing.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub DisapproveUser_T2CompletedEventHandler(ByVal sender As Object, ByVal e As DisapproveUser_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class DisapproveUser_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Handlers bound to DisapproveUser_T2CompletedEventHandler receive this type as e. Because
        ''' the class adds nothing, any success check has to go through the inherited Error and
        ''' Cancelled properties.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If exception is non-null, RaiseExceptionIfNecessary throws a
            ' TargetInvocationException whose InnerException is that exception, so code that needs
            ' the original has to unwrap it.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub EditUser_T2CompletedEventHandler(ByVal sender As Object, ByVal e As EditUser_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class EditUser_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Nothing is validated here: every combination of exception, cancelled and userState,
        ''' including all of them null or False, is accepted as given.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' When cancelled is True and exception is Nothing, the base's
            ' RaiseExceptionIfNecessary throws InvalidOperationException, which stops a handler
            ' from treating a cancelled call as finished.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetPackages_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetPackages_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetPackages_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' No result member is declared, so a GetPackages_T2CompletedEventHandler handler gets only
        ''' the outcome and the caller's state object from e.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState is kept as given and returned from UserState, which lets one handler tell
            ' apart several overlapping calls that each passed a different object.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetSDKList_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetSDKList_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetSDKList_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Built from the outcome of a GetSDKList_T2 call. The base exposes no setters, so these
        ''' three values fix the args for good.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: exception = Nothing, cancelled = False and userState = 7 give Error
            ' Nothing, Cancelled False and UserState 7 (boxed), with no throw from
            ' RaiseExceptionIfNecessary.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetServiceList_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetServiceList_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetServiceList_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' DebuggerStepThrough on the class makes the debugger step over this constructor, so a
        ''' breakpoint for inspecting the GetServiceList_T2 outcome belongs in the handler.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If exception is set and cancelled is also True, Error wins in
            ' RaiseExceptionIfNecessary: it is checked first, so the wrapped exception is thrown
            ' rather than InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetUserCallCount_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetUserCallCount_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetUserCallCount_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' No numeric or other result member is declared, so a GetUserCallCount_T2 handler reads
        ''' only Error, Cancelled and UserState from e.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Nothing is a valid userState, and UserState then returns Nothing, so a handler that
            ' keys on it must allow for that.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub RegisterToken_T2CompletedEventHandler(ByVal sender As Object, ByVal e As RegisterToken_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class RegisterToken_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Paired with RegisterToken_T2CompletedEventHandler, whose e parameter is typed as this
        ''' class, so a handler for that delegate needs no cast to reach the outcome.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error returns exactly the exception passed here, so testing e.Error IsNot Nothing in
            ' a handler detects failure without throwing.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub RevokeToken_T2CompletedEventHandler(ByVal sender As Object, ByVal e As RevokeToken_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class RevokeToken_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The base class derives from EventArgs, so these args fit the standard sender/e event
        ''' pattern that RevokeToken_T2CompletedEventHandler declares.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A cancel and a failure both mean the call did not complete normally, so a handler
            ' should check Cancelled as well as Error before acting on success.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub UpdatePackage_T2CompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePackage_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class UpdatePackage_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' DesignerCategory("code") makes the Visual Studio designer open this class in code view
        ''' rather than as a design surface, and it does not affect how UpdatePackage_T2 outcomes
        ''' behave at run time.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Example: cancelled = True, exception = Nothing and userState = "job" give Cancelled
            ' True and UserState "job", and RaiseExceptionIfNecessary throws
            ' InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
