Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NIX
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub CheckSIMCardOwner_T2CompletedEventHandler(ByVal sender As Object, ByVal e As CheckSIMCardOwner_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class CheckSIMCardOwner_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' CheckSIMCardOwner_T2CompletedEventHandler passes this object as e; because the
        ''' constructor is Friend, code outside this assembly can read instances but cannot create
        ''' them.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The three values land in AsyncCompletedEventArgs unchanged and become Error,
            ' Cancelled and UserState; this class adds nothing on top of them.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetAddressByPostalCode_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetAddressByPostalCode_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetAddressByPostalCode_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetAddressByPostalCode_T2CompletedEventHandler subscribers receive this type; userState
        ''' may be Nothing when the caller has no need to match completions to requests.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' For example, New(ex, False, Nothing) gives Error = ex, Cancelled False and UserState
            ' Nothing, so the handler should treat the operation as failed.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetImageByNationalCode_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetImageByNationalCode_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetImageByNationalCode_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only code inside this assembly can construct it;
        ''' GetImageByNationalCode_T2CompletedEventHandler is the matching delegate whose e
        ''' parameter has this type.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Cancelled True with a null exception marks a cancelled call; the base keeps both
            ' values without checking that they agree.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetLocationByPostalCode_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetLocationByPostalCode_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetLocationByPostalCode_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This type is paired with GetLocationByPostalCode_T2CompletedEventHandler;
        ''' DebuggerStepThroughAttribute on the class makes the debugger skip over this constructor
        ''' by default.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Any object is accepted as userState and returned as-is through UserState, so callers
            ' choose the token used to correlate requests.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetMobileLocationInfo_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetMobileLocationInfo_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetMobileLocationInfo_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetMobileLocationInfo_T2CompletedEventHandler takes sender As Object and this args type,
        ''' which matches the usual event pattern since the base derives from EventArgs.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Once this call returns, the instance cannot change, because the base exposes Error,
            ' Cancelled and UserState as read-only properties.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetPhoneAddress_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetPhoneAddress_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetPhoneAddress_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetPhoneAddress_T2CompletedEventHandler delivers this object; the constructor's
        ''' signature mirrors the base one exactly and does no work of its own.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If a derived member called the base's protected RaiseExceptionIfNecessary, a
            ' non-null exception would be thrown wrapped in TargetInvocationException, while
            ' Cancelled alone would raise InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetVeteranGeneralInfoByNationalCode_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetVeteranGeneralInfoByNationalCode_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetVeteranGeneralInfoByNationalCode_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This type is used with GetVeteranGeneralInfoByNationalCode_T2CompletedEventHandler; its
        ''' constructor is the same as that of the GetVeteranInfoByNationalCode args below, so the
        ''' two differ only as types.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The arguments are forwarded in order, exception, then cancelled, then userState,
            ' matching the base constructor's parameters one to one.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetVeteranInfoByNationalCode_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetVeteranInfoByNationalCode_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetVeteranInfoByNationalCode_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetVeteranInfoByNationalCode_T2CompletedEventHandler receives this type; a distinct
        ''' class per operation lets each delegate require its own args type.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' For example, New(Nothing, False, 7) leaves Error Nothing and Cancelled False, which
            ' a handler reads as a normal completion tagged with UserState 7.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
