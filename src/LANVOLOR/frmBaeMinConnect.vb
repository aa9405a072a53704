' Link to the Baemin order service. The service is outside this machine and can't be reached
' here, so the link is a plain stand-in that keeps its state locally: it counts as connected while
' started, keeps the last status update sent for each order, and hands out the completion
' requests it holds (the service would send them; locally none arrive, so there are none).
Namespace LANVOLOR
Public Class frmBaeMinConnect

    ''' <summary>
    ''' One status update sent for an order.
    ''' </summary>
    Public Class OrderUpdate
        Public OrderNo As String
        Public DeliveryStatus As String
        Public WorkerTel As String
        Public WorkerName As String
        Public EstimatedMinutes As Integer
        Public SentAt As Date
    End Class

    Private ReadOnly _lock As New Object
    Private _started As Boolean = False
    Private ReadOnly _lastUpdates As New Dictionary(Of String, OrderUpdate)
    Private ReadOnly _completeRequests As New Queue(Of String)

    Public Sub Start_()
        SyncLock _lock
            _started = True
        End SyncLock
    End Sub

    Public Sub Stop_()
        SyncLock _lock
            _started = False
            _completeRequests.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sends an order's delivery status, rider and estimated minutes to the service; while the
    ''' link is stopped nothing is sent.
    ''' </summary>
    Public Sub SendUpdate(ByVal sBaeMinOrderNo As String, ByVal sBaeMinDeliveryStatus As String, ByVal sWorkerTel As String, ByVal sWorkerName As String, ByVal iDeliveryEstimatedMinutes As Integer)
        SyncLock _lock
            If Not _started Then Return

            Dim update As New OrderUpdate()
            update.OrderNo = sBaeMinOrderNo
            update.DeliveryStatus = sBaeMinDeliveryStatus
            update.WorkerTel = sWorkerTel
            update.WorkerName = sWorkerName
            update.EstimatedMinutes = iDeliveryEstimatedMinutes
            update.SentAt = Now
            _lastUpdates(sBaeMinOrderNo) = update
        End SyncLock
    End Sub

    Public Function CheckConnected() As Boolean
        SyncLock _lock
            Return _started
        End SyncLock
    End Function

    ''' <summary>
    ''' The order id of the oldest completion request from the service, taken off the list; ""
    ''' when there is none.
    ''' </summary>
    Public Function GetCompleteRequestOrderId() As String
        SyncLock _lock
            If _completeRequests.Count = 0 Then Return ""
            Return _completeRequests.Dequeue()
        End SyncLock
    End Function

End Class
End Namespace
