Option Strict On
Option Explicit On


Namespace com.pritetro
    
    ''' <summary>
    ''' Client endpoint behavior, set on the WebServicesSoap endpoint in app.config (behavior
    ''' "NoUIContext"). Under Mono the HTTP transport may resume a reply on the calling thread's
    ''' SynchronizationContext; called from a form, whose UI thread waits in the call, the reply then
    ''' stays queued until the operation timeout. Each request is therefore sent without the UI
    ''' context, which is put back when the reply has arrived.
    ''' </summary>
    Public Class NoUIContextBehavior
        Inherits System.ServiceModel.Configuration.BehaviorExtensionElement
        Implements System.ServiceModel.Description.IEndpointBehavior, System.ServiceModel.Dispatcher.IClientMessageInspector
        
        Public Overrides ReadOnly Property BehaviorType() As System.Type
            Get
                Return GetType(NoUIContextBehavior)
            End Get
        End Property
        
        Protected Overrides Function CreateBehavior() As Object
            Return New NoUIContextBehavior()
        End Function
        
        Public Sub ApplyClientBehavior(ByVal endpoint As System.ServiceModel.Description.ServiceEndpoint, ByVal clientRuntime As System.ServiceModel.Dispatcher.ClientRuntime) Implements System.ServiceModel.Description.IEndpointBehavior.ApplyClientBehavior
            clientRuntime.MessageInspectors.Add(Me)
        End Sub
        
        Public Function BeforeSendRequest(ByRef request As System.ServiceModel.Channels.Message, ByVal channel As System.ServiceModel.IClientChannel) As Object Implements System.ServiceModel.Dispatcher.IClientMessageInspector.BeforeSendRequest
            Dim uiContext As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Return uiContext
        End Function
        
        Public Sub AfterReceiveReply(ByRef reply As System.ServiceModel.Channels.Message, ByVal correlationState As Object) Implements System.ServiceModel.Dispatcher.IClientMessageInspector.AfterReceiveReply
            System.Threading.SynchronizationContext.SetSynchronizationContext(CType(correlationState, System.Threading.SynchronizationContext))
        End Sub
        
        Public Sub AddBindingParameters(ByVal endpoint As System.ServiceModel.Description.ServiceEndpoint, ByVal bindingParameters As System.ServiceModel.Channels.BindingParameterCollection) Implements System.ServiceModel.Description.IEndpointBehavior.AddBindingParameters
        End Sub
        
        Public Sub ApplyDispatchBehavior(ByVal endpoint As System.ServiceModel.Description.ServiceEndpoint, ByVal endpointDispatcher As System.ServiceModel.Dispatcher.EndpointDispatcher) Implements System.ServiceModel.Description.IEndpointBehavior.ApplyDispatchBehavior
        End Sub
        
        Public Sub Validate(ByVal endpoint As System.ServiceModel.Description.ServiceEndpoint) Implements System.ServiceModel.Description.IEndpointBehavior.Validate
        End Sub
    End Class
End Namespace
