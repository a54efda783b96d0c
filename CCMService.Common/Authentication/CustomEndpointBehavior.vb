Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher

Namespace Authentication
    ''' <summary>Adds the user token as a header to every request the client endpoint sends.</summary>
    Public Class CustomEndpointBehavior
        Implements IEndpointBehavior, IClientMessageInspector

        Private ReadOnly gToken As UserToken

        Public Sub New(ByVal poToken As UserToken)
            gToken = poToken
        End Sub

        Public Sub ApplyClientBehavior(endpoint As ServiceEndpoint, clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
            clientRuntime.MessageInspectors.Add(Me)
        End Sub

        Public Function BeforeSendRequest(ByRef request As Message, channel As System.ServiceModel.IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
            request.Headers.Add(MessageHeader.CreateHeader(UserToken.HeaderName, UserToken.HeaderNamespace, gToken))
            ' Mono's HTTP transport may resume on the caller's SynchronizationContext; on a form's thread, which
            ' waits here for the reply, that never runs. The call goes without it and AfterReceiveReply restores it.
            Dim loContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Return loContext
        End Function

        Public Sub AfterReceiveReply(ByRef reply As Message, correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
            Threading.SynchronizationContext.SetSynchronizationContext(CType(correlationState, Threading.SynchronizationContext))
        End Sub

        Public Sub AddBindingParameters(endpoint As ServiceEndpoint, bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
        End Sub

        Public Sub ApplyDispatchBehavior(endpoint As ServiceEndpoint, endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
        End Sub

        Public Sub Validate(endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
        End Sub
    End Class
End Namespace
