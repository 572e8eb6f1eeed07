Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MOHME
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub CancerInquiry_T2CompletedEventHandler(ByVal sender As Object, ByVal e As CancerInquiry_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class CancerInquiry_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly; CancerInquiry_T2CompletedEventHandler is
        ''' the delegate that hands the finished instance to subscribers as e.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The arguments go to AsyncCompletedEventArgs in the same order; for example,
            ' New(Nothing, False, req) yields Error Nothing, Cancelled False and UserState req.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetDrugInfoByIRC_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetDrugInfoByIRC_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetDrugInfoByIRC_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The debugger steps over this constructor because the class carries
        ''' DebuggerStepThroughAttribute; GetDrugInfoByIRC_T2CompletedEventHandler receives the
        ''' built object.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The class declares no fields, so everything a handler reads comes from the base
            ' properties, which stay read-only once this call returns.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetEquipmentInfoByIRC_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetEquipmentInfoByIRC_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetEquipmentInfoByIRC_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Subscribers of GetEquipmentInfoByIRC_T2CompletedEventHandler get this type; passing a
        ''' distinct userState lets one handler tell apart several calls that are still pending.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-null exception passed here makes Error return it, so a handler should test
            ' Error before treating the call as successful.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Friend Delegate Sub GetHealthCareProviderInfo_T2CompletedEventHandler(ByVal sender As Object, ByVal e As GetHealthCareProviderInfo_T2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Friend Class GetHealthCareProviderInfo_T2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The object is built inside this assembly and then delivered through
        ''' GetHealthCareProviderInfo_T2CompletedEventHandler along with a sender typed Object.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base's protected RaiseExceptionIfNecessary checks Error before Cancelled, so if
            ' both are set, any caller of it sees the wrapped exception, not the cancellation.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace
