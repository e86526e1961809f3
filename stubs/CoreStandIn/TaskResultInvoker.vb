' Stand-in for the central Core service: answers its Task-returning operations on Mono's service side.
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.Threading.Tasks

''' <summary>
''' Mono's service side takes an operation returning Task(Of T) for a synchronous one returning
''' the Task itself, and cannot send that. Apply makes such operations reply with T, which is
''' their reply on the wire; the invoker hands on the task's result.
''' </summary>
Public Class TaskResultInvoker
    Implements IOperationBehavior, IOperationInvoker

    Private m_Inner As IOperationInvoker

    ''' <summary>
    ''' Changes the endpoint's Task-returning operations; call before the host opens.
    ''' </summary>
    Public Shared Sub Apply(ByVal Endpoint As ServiceEndpoint)
        For Each op As OperationDescription In Endpoint.Contract.Operations
            If op.Messages.Count < 2 Then Continue For
            Dim ret As MessagePartDescription = op.Messages(1).Body.ReturnValue
            If ret IsNot Nothing AndAlso ret.Type.IsGenericType AndAlso ret.Type.GetGenericTypeDefinition Is GetType(Task(Of )) Then
                ret.Type = ret.Type.GetGenericArguments(0)
                op.Behaviors.Add(New TaskResultInvoker)
            End If
        Next
    End Sub

    Public Sub ApplyDispatchBehavior(operationDescription As OperationDescription, dispatchOperation As DispatchOperation) Implements IOperationBehavior.ApplyDispatchBehavior
        m_Inner = dispatchOperation.Invoker
        dispatchOperation.Invoker = Me
    End Sub

    Public Function Invoke(instance As Object, inputs() As Object, ByRef outputs() As Object) As Object Implements IOperationInvoker.Invoke
        Return CObj(m_Inner.Invoke(instance, inputs, outputs)).Result
    End Function

    Public Function AllocateInputs() As Object() Implements IOperationInvoker.AllocateInputs
        Return m_Inner.AllocateInputs
    End Function

    Public ReadOnly Property IsSynchronous As Boolean Implements IOperationInvoker.IsSynchronous
        Get
            Return True
        End Get
    End Property

#Region " Not used "
    Public Sub AddBindingParameters(operationDescription As OperationDescription, bindingParameters As BindingParameterCollection) Implements IOperationBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyClientBehavior(operationDescription As OperationDescription, clientOperation As ClientOperation) Implements IOperationBehavior.ApplyClientBehavior
    End Sub

    Public Sub Validate(operationDescription As OperationDescription) Implements IOperationBehavior.Validate
    End Sub

    Public Function InvokeBegin(instance As Object, inputs() As Object, callback As AsyncCallback, state As Object) As IAsyncResult Implements IOperationInvoker.InvokeBegin
        Throw New NotSupportedException
    End Function

    Public Function InvokeEnd(instance As Object, ByRef outputs() As Object, result As IAsyncResult) As Object Implements IOperationInvoker.InvokeEnd
        Throw New NotSupportedException
    End Function
#End Region

End Class
