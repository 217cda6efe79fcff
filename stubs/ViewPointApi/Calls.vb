' STAND-IN for the ViewPoint API's calls (see Session.vb). The wallboard reads a call's fields by
' position: 18 is its state ("Queued", "Ringing", "Connected", ...), 37 how long it has waited (m:ss).

Namespace Calls

    Public Class CallItem
        Public Property DbId As Integer
        Public Property ParentDbId As Integer
        Public Property CallerName As String
        Public Property CallerNumber As String
        Public Property DialedName As String
        Public Property DialedNumber As String
        Public Property Direction As String
        Public Property Priority As Integer
        Public Property QueueName As String
        Public Property AgentName As String
        Public Property AgentExtension As String
        Public Property Trunk As String
        Public Property Line As String
        Public Property AccountCode As String
        Public Property Language As String
        Public Property TransferredFrom As String
        Public Property HoldCount As Integer
        Public Property RingCount As Integer
        Public Property State As String
        Public Property StartedAt As String
        Public Property QueuedAt As String
        Public Property AnsweredAt As String
        Public Property EndedAt As String
        Public Property Disposition As String
        Public Property Notes As String
        Public Property CustomerId As String
        Public Property CampaignName As String
        Public Property ServiceLevel As String
        Public Property OverflowQueue As String
        Public Property CallbackNumber As String
        Public Property RecordingName As String
        Public Property Position As Integer
        Public Property EstimatedWait As String
        Public Property TalkTime As String
        Public Property HoldTime As String
        Public Property WrapUpTime As String
        Public Property RingTime As String
        Public Property WaitTime As String
    End Class

    Public Class CallItemViewCollection
        Inherits ItemViewCollection(Of CallItem)

        Friend Sub New(ByVal session As Session, ByVal parent As Folder)
            MyBase.New(session, parent)
        End Sub

    End Class

End Namespace
