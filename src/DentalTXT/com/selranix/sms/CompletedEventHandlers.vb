' Declares the callback signatures for four asynchronous SMS web service calls, each taking the
' sender and an event-args type specific to one operation.
Option Strict On
Option Explicit On


Namespace DentalTXT.com.selranix.sms
    
    ''' <summary>
    ''' Only handlers whose second parameter is sendMessageCompletedEventArgs can be attached.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub sendMessageCompletedEventHandler(ByVal sender As Object, ByVal e As sendMessageCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for when a getStatus call finishes.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub getStatusCompletedEventHandler(ByVal sender As Object, ByVal e As getStatusCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for when a getStatusMessages call finishes.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub getStatusMessagesCompletedEventHandler(ByVal sender As Object, ByVal e As getStatusMessagesCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for when a getStatusUpdates call finishes.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub getStatusUpdatesCompletedEventHandler(ByVal sender As Object, ByVal e As getStatusUpdatesCompletedEventArgs)
End Namespace
