Imports System.Threading

Namespace Utility

    ''' <summary>
    ''' A bounded first-in first-out queue shared between threads. WaitDequeue is signalled
    ''' while the queue holds items, so a worker can wait on it beside other handles.
    ''' </summary>
    Public Class BlockingQueue(Of T)
        Private ReadOnly mQueue As New Queue(Of T)
        Private ReadOnly mCapacity As Integer
        Private ReadOnly mHasItems As New ManualResetEvent(False)

        Public Sub New(ByVal Capacity As Integer)
            mCapacity = Capacity
        End Sub

        ''' <summary>Signalled while at least one item is queued.</summary>
        Public ReadOnly Property WaitDequeue As WaitHandle
            Get
                Return mHasItems
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                SyncLock mQueue
                    Return mQueue.Count
                End SyncLock
            End Get
        End Property

        Public Function IsEmpty() As Boolean
            Return Count = 0
        End Function

        Public Function IsFull() As Boolean
            Return Count >= mCapacity
        End Function

        ''' <summary>Adds an item; False when the queue is full and the item was not added.</summary>
        Public Function Enqueue(ByVal Item As T) As Boolean
            SyncLock mQueue
                If mQueue.Count >= mCapacity Then Return False
                mQueue.Enqueue(Item)
                mHasItems.Set()
                Return True
            End SyncLock
        End Function

        ''' <summary>Takes the oldest item, waiting until there is one.</summary>
        Public Function Dequeue() As T
            Dim Item As T = Nothing
            TryDequeue(Item, Timeout.Infinite)
            Return Item
        End Function

        ''' <summary>Takes the oldest item, waiting up to Timeout_ms; False when none came.</summary>
        Public Function TryDequeue(ByRef Item As T, ByVal Timeout_ms As Integer) As Boolean
            Dim Deadline As Date = Date.Now.AddMilliseconds(Math.Max(0, Timeout_ms))
            Do
                SyncLock mQueue
                    If mQueue.Count > 0 Then
                        Item = mQueue.Dequeue()
                        If mQueue.Count = 0 Then mHasItems.Reset()
                        Return True
                    End If
                End SyncLock
                Dim Left As Integer = If(Timeout_ms = Timeout.Infinite, Timeout.Infinite, CInt(Math.Max(0, (Deadline - Date.Now).TotalMilliseconds)))
                If Left = 0 OrElse Not mHasItems.WaitOne(Left) Then
                    Item = Nothing
                    Return False
                End If
            Loop
        End Function

        ''' <summary>The oldest item without taking it, or the default when empty.</summary>
        Public Function Peek() As T
            SyncLock mQueue
                Return If(mQueue.Count > 0, mQueue.Peek(), Nothing)
            End SyncLock
        End Function
    End Class

End Namespace
