' STAND-IN for the ViewPoint API's queue statistics (see Session.vb). The wallboard reads them by
' position: 0 is AgentsAvailable and 8 CallsWaitingInbound, of 44 fields.

Namespace QueueStats

    Public Class QueueStatsItem
        Public Property AgentsAvailable As Integer
        Public Property AgentsBusy As Integer
        Public Property AgentsInWrapUp As Integer
        Public Property AgentsOnBreak As Integer
        Public Property AgentsSignedIn As Integer
        Public Property AgentsUnavailable As Integer
        Public Property CallsAbandonedTotalInbound As Integer
        Public Property CallsAnsweredTotalInbound As Integer
        Public Property CallsWaitingInbound As Integer
        Public Property CallsReceivedTotalInbound As Integer
        Public Property QueueName As String
        Public Property DbId As Integer
        Public Property ParentDbId As Integer
        Public Property CallsWaitingOutbound As Integer
        Public Property CallsAbandonedTotalOutbound As Integer
        Public Property CallsAnsweredTotalOutbound As Integer
        Public Property CallsReceivedTotalOutbound As Integer
        Public Property CallsTransferredIn As Integer
        Public Property CallsTransferredOut As Integer
        Public Property CallsOverflowed As Integer
        Public Property CallsToVoicemail As Integer
        Public Property CallbacksRequested As Integer
        Public Property CallbacksCompleted As Integer
        Public Property CallsAnsweredInServiceLevel As Integer
        Public Property ServiceLevelPercent As Integer
        Public Property ServiceLevelSeconds As Integer
        Public Property AverageWaitSeconds As Integer
        Public Property AverageTalkSeconds As Integer
        Public Property AverageHoldSeconds As Integer
        Public Property AverageWrapUpSeconds As Integer
        Public Property AverageAbandonSeconds As Integer
        Public Property LongestWaitSecondsToday As Integer
        Public Property LongestTalkSecondsToday As Integer
        Public Property TotalTalkSeconds As Integer
        Public Property TotalHoldSeconds As Integer
        Public Property TotalWrapUpSeconds As Integer
        Public Property AgentsOnOutboundCalls As Integer
        Public Property AgentsOnInternalCalls As Integer
        Public Property AgentsRinging As Integer
        Public Property CallsRinging As Integer
        Public Property CallsOnHold As Integer
        Public Property CallsInProgress As Integer
        Public Property CallsShortAbandoned As Integer
        Public Property StatisticsResetAt As String
    End Class

End Namespace

Namespace QueueMonitor

    ''' <summary>The statistics of a queue kept in a "Queue Monitor" folder: the same fields.</summary>
    Public Class QueueMonitorItem
        Inherits QueueStats.QueueStatsItem
    End Class

End Namespace
